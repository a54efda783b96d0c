Partial Class frmPCRReports
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPCRReports))
        Me.tabmain = New DevExpress.XtraTab.XtraTabControl()
        Me.tbpagAuditTrail = New DevExpress.XtraTab.XtraTabPage()
        Me.grconAuditTrail = New DevExpress.XtraGrid.GridControl()
        Me.grvwAuditTrail = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtPCRNo = New DevExpress.XtraEditors.TextEdit()
        Me.cmdExcelAuditTrail = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdRefreshAuditTrail = New DevExpress.XtraEditors.SimpleButton()
        Me.tbpagMISReports = New DevExpress.XtraTab.XtraTabPage()
        Me.grConMIS = New DevExpress.XtraGrid.GridControl()
        Me.grvwMIS = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.leRequestType = New DevExpress.XtraEditors.LookUpEdit()
        Me.pandate = New DevExpress.XtraEditors.PanelControl()
        Me.chkDate = New DevExpress.XtraEditors.CheckEdit()
        Me.ddpTodate = New DevExpress.XtraEditors.DateEdit()
        Me.ddpFromDate = New DevExpress.XtraEditors.DateEdit()
        Me.lblTodate = New DevExpress.XtraEditors.LabelControl()
        Me.lblFromdate = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.leAccountType = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.leNotStatus = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.lestatus = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtPCRNoMIS = New DevExpress.XtraEditors.TextEdit()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ImgList = New DevExpress.Utils.ImageCollection(Me.components)
        Me.BarManagerRptAll = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        CType(Me.tabmain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabmain.SuspendLayout()
        Me.tbpagAuditTrail.SuspendLayout()
        CType(Me.grconAuditTrail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwAuditTrail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.ctxtPCRNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpagMISReports.SuspendLayout()
        CType(Me.grConMIS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwMIS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.leRequestType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pandate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pandate.SuspendLayout()
        CType(Me.chkDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpTodate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpTodate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpFromDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpFromDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leAccountType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leNotStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lestatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPCRNoMIS.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManagerRptAll, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabmain
        '
        Me.tabmain.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabmain.Appearance.Options.UseFont = True
        Me.tabmain.AppearancePage.Header.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabmain.AppearancePage.Header.Options.UseFont = True
        Me.tabmain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabmain.Location = New System.Drawing.Point(0, 29)
        Me.tabmain.Margin = New System.Windows.Forms.Padding(2)
        Me.tabmain.Name = "tabmain"
        Me.tabmain.SelectedTabPage = Me.tbpagAuditTrail
        Me.tabmain.Size = New System.Drawing.Size(1062, 440)
        Me.tabmain.TabIndex = 0
        Me.tabmain.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tbpagAuditTrail, Me.tbpagMISReports})
        '
        'tbpagAuditTrail
        '
        Me.tbpagAuditTrail.Controls.Add(Me.grconAuditTrail)
        Me.tbpagAuditTrail.Controls.Add(Me.PanelControl1)
        Me.tbpagAuditTrail.Margin = New System.Windows.Forms.Padding(2)
        Me.tbpagAuditTrail.Name = "tbpagAuditTrail"
        Me.tbpagAuditTrail.Size = New System.Drawing.Size(1056, 411)
        Me.tbpagAuditTrail.Text = "Audit Trail"
        '
        'grconAuditTrail
        '
        Me.grconAuditTrail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grconAuditTrail.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grconAuditTrail.Location = New System.Drawing.Point(0, 58)
        Me.grconAuditTrail.MainView = Me.grvwAuditTrail
        Me.grconAuditTrail.Margin = New System.Windows.Forms.Padding(2)
        Me.grconAuditTrail.Name = "grconAuditTrail"
        Me.grconAuditTrail.Size = New System.Drawing.Size(1056, 353)
        Me.grconAuditTrail.TabIndex = 19
        Me.grconAuditTrail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwAuditTrail, Me.GridView3})
        '
        'grvwAuditTrail
        '
        Me.grvwAuditTrail.Appearance.HeaderPanel.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grvwAuditTrail.Appearance.HeaderPanel.Options.UseFont = True
        Me.grvwAuditTrail.ColumnPanelRowHeight = 50
        Me.grvwAuditTrail.GridControl = Me.grconAuditTrail
        Me.grvwAuditTrail.Name = "grvwAuditTrail"
        Me.grvwAuditTrail.OptionsBehavior.Editable = False
        Me.grvwAuditTrail.OptionsCustomization.AllowSort = False
        Me.grvwAuditTrail.OptionsView.ColumnAutoWidth = False
        Me.grvwAuditTrail.OptionsView.ShowFooter = True
        Me.grvwAuditTrail.OptionsView.ShowGroupPanel = False
        '
        'GridView3
        '
        Me.GridView3.GridControl = Me.grconAuditTrail
        Me.GridView3.Name = "GridView3"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.LabelControl1)
        Me.PanelControl1.Controls.Add(Me.ctxtPCRNo)
        Me.PanelControl1.Controls.Add(Me.cmdExcelAuditTrail)
        Me.PanelControl1.Controls.Add(Me.cmdRefreshAuditTrail)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1056, 58)
        Me.PanelControl1.TabIndex = 0
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.LabelControl1.Location = New System.Drawing.Point(17, 23)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(62, 14)
        Me.LabelControl1.TabIndex = 272
        Me.LabelControl1.Text = "PCR Number"
        '
        'ctxtPCRNo
        '
        Me.ctxtPCRNo.Location = New System.Drawing.Point(92, 19)
        Me.ctxtPCRNo.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtPCRNo.Name = "ctxtPCRNo"
        Me.ctxtPCRNo.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.ctxtPCRNo.Properties.Appearance.Options.UseFont = True
        Me.ctxtPCRNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtPCRNo.Size = New System.Drawing.Size(150, 20)
        Me.ctxtPCRNo.TabIndex = 271
        '
        'cmdExcelAuditTrail
        '
        Me.cmdExcelAuditTrail.Image = CType(resources.GetObject("cmdExcelAuditTrail.Image"), System.Drawing.Image)
        Me.cmdExcelAuditTrail.ImageIndex = 3
        Me.cmdExcelAuditTrail.Location = New System.Drawing.Point(307, 18)
        Me.cmdExcelAuditTrail.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdExcelAuditTrail.Name = "cmdExcelAuditTrail"
        Me.cmdExcelAuditTrail.Size = New System.Drawing.Size(27, 21)
        Me.cmdExcelAuditTrail.TabIndex = 270
        Me.cmdExcelAuditTrail.ToolTip = "Ctrl + C - Click to Excel"
        Me.cmdExcelAuditTrail.Visible = False
        '
        'cmdRefreshAuditTrail
        '
        Me.cmdRefreshAuditTrail.Image = CType(resources.GetObject("cmdRefreshAuditTrail.Image"), System.Drawing.Image)
        Me.cmdRefreshAuditTrail.ImageIndex = 0
        Me.cmdRefreshAuditTrail.Location = New System.Drawing.Point(262, 16)
        Me.cmdRefreshAuditTrail.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdRefreshAuditTrail.Name = "cmdRefreshAuditTrail"
        Me.cmdRefreshAuditTrail.Size = New System.Drawing.Size(30, 23)
        Me.cmdRefreshAuditTrail.TabIndex = 269
        Me.cmdRefreshAuditTrail.ToolTip = "Ctrl + R - Click to Refresh"
        Me.cmdRefreshAuditTrail.Visible = False
        '
        'tbpagMISReports
        '
        Me.tbpagMISReports.Controls.Add(Me.grConMIS)
        Me.tbpagMISReports.Controls.Add(Me.PanelControl2)
        Me.tbpagMISReports.Margin = New System.Windows.Forms.Padding(2)
        Me.tbpagMISReports.Name = "tbpagMISReports"
        Me.tbpagMISReports.Size = New System.Drawing.Size(1056, 411)
        Me.tbpagMISReports.Text = "MIS Report"
        '
        'grConMIS
        '
        Me.grConMIS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConMIS.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConMIS.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.grConMIS.Location = New System.Drawing.Point(0, 56)
        Me.grConMIS.MainView = Me.grvwMIS
        Me.grConMIS.Margin = New System.Windows.Forms.Padding(2)
        Me.grConMIS.Name = "grConMIS"
        Me.grConMIS.Size = New System.Drawing.Size(1056, 355)
        Me.grConMIS.TabIndex = 19
        Me.grConMIS.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwMIS, Me.GridView1})
        '
        'grvwMIS
        '
        Me.grvwMIS.Appearance.HeaderPanel.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grvwMIS.Appearance.HeaderPanel.Options.UseFont = True
        Me.grvwMIS.ColumnPanelRowHeight = 50
        Me.grvwMIS.GridControl = Me.grConMIS
        Me.grvwMIS.Name = "grvwMIS"
        Me.grvwMIS.OptionsBehavior.CopyToClipboardWithColumnHeaders = False
        Me.grvwMIS.OptionsBehavior.Editable = False
        Me.grvwMIS.OptionsSelection.MultiSelectMode = DevExpress.XtraGrid.Views.Grid.GridMultiSelectMode.CellSelect
        Me.grvwMIS.OptionsView.ColumnAutoWidth = False
        Me.grvwMIS.OptionsView.ShowAutoFilterRow = True
        Me.grvwMIS.OptionsView.ShowFooter = True
        Me.grvwMIS.OptionsView.ShowGroupPanel = False
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.grConMIS
        Me.GridView1.Name = "GridView1"
        '
        'PanelControl2
        '
        Me.PanelControl2.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.PanelControl2.Appearance.Options.UseFont = True
        Me.PanelControl2.Controls.Add(Me.LabelControl6)
        Me.PanelControl2.Controls.Add(Me.leRequestType)
        Me.PanelControl2.Controls.Add(Me.pandate)
        Me.PanelControl2.Controls.Add(Me.LabelControl5)
        Me.PanelControl2.Controls.Add(Me.leAccountType)
        Me.PanelControl2.Controls.Add(Me.LabelControl4)
        Me.PanelControl2.Controls.Add(Me.leNotStatus)
        Me.PanelControl2.Controls.Add(Me.LabelControl3)
        Me.PanelControl2.Controls.Add(Me.lestatus)
        Me.PanelControl2.Controls.Add(Me.LabelControl2)
        Me.PanelControl2.Controls.Add(Me.ctxtPCRNoMIS)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl2.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl2.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(1056, 56)
        Me.PanelControl2.TabIndex = 0
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.LabelControl6.Location = New System.Drawing.Point(826, 22)
        Me.LabelControl6.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(68, 14)
        Me.LabelControl6.TabIndex = 289
        Me.LabelControl6.Text = "Request Type"
        '
        'leRequestType
        '
        Me.leRequestType.Location = New System.Drawing.Point(904, 19)
        Me.leRequestType.Margin = New System.Windows.Forms.Padding(2)
        Me.leRequestType.Name = "leRequestType"
        Me.leRequestType.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.leRequestType.Properties.Appearance.Options.UseFont = True
        Me.leRequestType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leRequestType.Properties.NullText = ""
        Me.leRequestType.Size = New System.Drawing.Size(139, 20)
        Me.leRequestType.TabIndex = 288
        '
        'pandate
        '
        Me.pandate.Controls.Add(Me.chkDate)
        Me.pandate.Controls.Add(Me.ddpTodate)
        Me.pandate.Controls.Add(Me.ddpFromDate)
        Me.pandate.Controls.Add(Me.lblTodate)
        Me.pandate.Controls.Add(Me.lblFromdate)
        Me.pandate.Location = New System.Drawing.Point(2, 6)
        Me.pandate.Margin = New System.Windows.Forms.Padding(2)
        Me.pandate.Name = "pandate"
        Me.pandate.Size = New System.Drawing.Size(257, 46)
        Me.pandate.TabIndex = 287
        '
        'chkDate
        '
        Me.chkDate.AllowDrop = True
        Me.chkDate.Location = New System.Drawing.Point(7, -1)
        Me.chkDate.Margin = New System.Windows.Forms.Padding(2)
        Me.chkDate.Name = "chkDate"
        Me.chkDate.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDate.Properties.Appearance.Options.UseFont = True
        Me.chkDate.Properties.AutoWidth = True
        Me.chkDate.Properties.Caption = "Entire Date"
        Me.chkDate.Size = New System.Drawing.Size(84, 19)
        Me.chkDate.TabIndex = 11
        '
        'ddpTodate
        '
        Me.ddpTodate.EditValue = Nothing
        Me.ddpTodate.Location = New System.Drawing.Point(158, 20)
        Me.ddpTodate.Margin = New System.Windows.Forms.Padding(2)
        Me.ddpTodate.Name = "ddpTodate"
        Me.ddpTodate.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.ddpTodate.Properties.Appearance.Options.UseFont = True
        Me.ddpTodate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpTodate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpTodate.Properties.CalendarTimeProperties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F4)
        Me.ddpTodate.Properties.CalendarTimeProperties.PopupBorderStyle = DevExpress.XtraEditors.Controls.PopupBorderStyles.Default
        Me.ddpTodate.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.ddpTodate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpTodate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpTodate.Size = New System.Drawing.Size(87, 20)
        Me.ddpTodate.TabIndex = 2
        '
        'ddpFromDate
        '
        Me.ddpFromDate.EditValue = Nothing
        Me.ddpFromDate.Location = New System.Drawing.Point(38, 20)
        Me.ddpFromDate.Margin = New System.Windows.Forms.Padding(2)
        Me.ddpFromDate.Name = "ddpFromDate"
        Me.ddpFromDate.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.ddpFromDate.Properties.Appearance.Options.UseFont = True
        Me.ddpFromDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpFromDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpFromDate.Properties.CalendarTimeProperties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F4)
        Me.ddpFromDate.Properties.CalendarTimeProperties.PopupBorderStyle = DevExpress.XtraEditors.Controls.PopupBorderStyles.Default
        Me.ddpFromDate.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.ddpFromDate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpFromDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpFromDate.Size = New System.Drawing.Size(78, 20)
        Me.ddpFromDate.TabIndex = 1
        '
        'lblTodate
        '
        Me.lblTodate.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.lblTodate.Location = New System.Drawing.Point(131, 24)
        Me.lblTodate.Margin = New System.Windows.Forms.Padding(2)
        Me.lblTodate.Name = "lblTodate"
        Me.lblTodate.Size = New System.Drawing.Size(19, 14)
        Me.lblTodate.TabIndex = 1
        Me.lblTodate.Text = "To  "
        '
        'lblFromdate
        '
        Me.lblFromdate.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.lblFromdate.Location = New System.Drawing.Point(4, 23)
        Me.lblFromdate.Margin = New System.Windows.Forms.Padding(2)
        Me.lblFromdate.Name = "lblFromdate"
        Me.lblFromdate.Size = New System.Drawing.Size(31, 14)
        Me.lblFromdate.TabIndex = 0
        Me.lblFromdate.Text = "From  "
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.LabelControl5.Location = New System.Drawing.Point(459, 20)
        Me.LabelControl5.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(45, 14)
        Me.LabelControl5.TabIndex = 286
        Me.LabelControl5.Text = "A/c Type"
        '
        'leAccountType
        '
        Me.leAccountType.Location = New System.Drawing.Point(511, 18)
        Me.leAccountType.Margin = New System.Windows.Forms.Padding(2)
        Me.leAccountType.Name = "leAccountType"
        Me.leAccountType.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.leAccountType.Properties.Appearance.Options.UseFont = True
        Me.leAccountType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leAccountType.Properties.NullText = ""
        Me.leAccountType.Size = New System.Drawing.Size(71, 20)
        Me.leAccountType.TabIndex = 285
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.LabelControl4.Location = New System.Drawing.Point(713, 22)
        Me.LabelControl4.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(17, 14)
        Me.LabelControl4.TabIndex = 284
        Me.LabelControl4.Text = "Not"
        '
        'leNotStatus
        '
        Me.leNotStatus.Location = New System.Drawing.Point(740, 19)
        Me.leNotStatus.Margin = New System.Windows.Forms.Padding(2)
        Me.leNotStatus.Name = "leNotStatus"
        Me.leNotStatus.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.leNotStatus.Properties.Appearance.Options.UseFont = True
        Me.leNotStatus.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leNotStatus.Properties.NullText = ""
        Me.leNotStatus.Size = New System.Drawing.Size(82, 20)
        Me.leNotStatus.TabIndex = 283
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.LabelControl3.Location = New System.Drawing.Point(594, 21)
        Me.LabelControl3.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(33, 14)
        Me.LabelControl3.TabIndex = 282
        Me.LabelControl3.Text = "Status"
        '
        'lestatus
        '
        Me.lestatus.Location = New System.Drawing.Point(634, 19)
        Me.lestatus.Margin = New System.Windows.Forms.Padding(2)
        Me.lestatus.Name = "lestatus"
        Me.lestatus.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.lestatus.Properties.Appearance.Options.UseFont = True
        Me.lestatus.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lestatus.Properties.NullText = ""
        Me.lestatus.Size = New System.Drawing.Size(67, 20)
        Me.lestatus.TabIndex = 281
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.LabelControl2.Location = New System.Drawing.Point(278, 20)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(36, 14)
        Me.LabelControl2.TabIndex = 276
        Me.LabelControl2.Text = "PCR No"
        '
        'ctxtPCRNoMIS
        '
        Me.ctxtPCRNoMIS.Location = New System.Drawing.Point(323, 18)
        Me.ctxtPCRNoMIS.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtPCRNoMIS.Name = "ctxtPCRNoMIS"
        Me.ctxtPCRNoMIS.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.ctxtPCRNoMIS.Properties.Appearance.Options.UseFont = True
        Me.ctxtPCRNoMIS.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtPCRNoMIS.Size = New System.Drawing.Size(126, 20)
        Me.ctxtPCRNoMIS.TabIndex = 275
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.InsertGalleryImage("refresh_16x16.png", "images/actions/refresh_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/refresh_16x16.png"), 0)
        Me.ImageCollectionNew.Images.SetKeyName(0, "refresh_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("print_16x16.png", "images/print/print_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/print/print_16x16.png"), 1)
        Me.ImageCollectionNew.Images.SetKeyName(1, "print_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("exporttoxls_16x16.png", "images/export/exporttoxls_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/export/exporttoxls_16x16.png"), 2)
        Me.ImageCollectionNew.Images.SetKeyName(2, "exporttoxls_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(3, "cancel_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("colors_16x16.png", "images/miscellaneous/colors_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/miscellaneous/colors_16x16.png"), 4)
        Me.ImageCollectionNew.Images.SetKeyName(4, "colors_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("grid_16x16.png", "images/grid/grid_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/grid/grid_16x16.png"), 5)
        Me.ImageCollectionNew.Images.SetKeyName(5, "grid_16x16.png")
        '
        'ImgList
        '
        Me.ImgList.ImageStream = CType(resources.GetObject("ImgList.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImgList.Images.SetKeyName(0, "LD_REFRESH.png")
        Me.ImgList.Images.SetKeyName(1, "LD_PRINTER.png")
        Me.ImgList.Images.SetKeyName(2, "LD_EXCEL.png")
        Me.ImgList.Images.SetKeyName(3, "LD_EXIT.png")
        Me.ImgList.Images.SetKeyName(4, "LD_Color.png")
        Me.ImgList.Images.SetKeyName(5, "LD_GRIDOPTION.bmp")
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
        Me.BarManagerRptAll.Images = Me.ImageCollectionNew
        Me.BarManagerRptAll.MaxItemId = 0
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
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.Text = "Tools"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.barDockControlTop.Appearance.Options.UseFont = True
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlTop.Size = New System.Drawing.Size(1062, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 469)
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(1062, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 440)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1062, 29)
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 440)
        '
        'frmPCRReports
        '
        Me.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1062, 469)
        Me.Controls.Add(Me.tabmain)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "frmPCRReports"
        Me.Text = "PCR Reports"
        CType(Me.tabmain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabmain.ResumeLayout(False)
        Me.tbpagAuditTrail.ResumeLayout(False)
        CType(Me.grconAuditTrail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwAuditTrail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.ctxtPCRNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpagMISReports.ResumeLayout(False)
        CType(Me.grConMIS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwMIS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        CType(Me.leRequestType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pandate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pandate.ResumeLayout(False)
        Me.pandate.PerformLayout()
        CType(Me.chkDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpTodate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpTodate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpFromDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpFromDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leAccountType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leNotStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lestatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPCRNoMIS.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManagerRptAll, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub


End Class
