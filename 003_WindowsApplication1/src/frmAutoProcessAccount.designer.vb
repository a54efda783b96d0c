Partial Class frmAutoProcessAccount
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAutoProcessAccount))
        Me.barMgrUcc = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar4 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNewM = New DevExpress.Utils.ImageCollection(Me.components)
        Me.grconClientList = New DevExpress.XtraGrid.GridControl()
        Me.grvwClientList = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Repochkld = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NACCOUNTTYPE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit1354 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.grpCDSLAccountSignature = New DevExpress.XtraEditors.GroupControl()
        Me.picBonsdlSignature = New DevExpress.XtraEditors.PictureEdit()
        Me.picldsignature = New DevExpress.XtraEditors.PictureEdit()
        Me.picBocdslSignature = New DevExpress.XtraEditors.PictureEdit()
        Me.grpCDSLPOASignature = New DevExpress.XtraEditors.GroupControl()
        Me.picCDSLPOASignature = New DevExpress.XtraEditors.PictureEdit()
        Me.picNsdlPOASignature = New DevExpress.XtraEditors.PictureEdit()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.grconDummyClientlist = New DevExpress.XtraGrid.GridControl()
        Me.grvwDummyClientlist = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.RepositoryItemCheckEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemCheckEdit4 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.tbpagVerifyClient = New DevExpress.XtraTab.XtraTabPage()
        Me.tbpagVerifyLog = New DevExpress.XtraTab.XtraTabPage()
        Me.grConAutoProcessLog = New DevExpress.XtraGrid.GridControl()
        Me.GrvwAutoProcessLog = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemCheckEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.Pnldate = New DevExpress.XtraEditors.PanelControl()
        Me.cmdExcel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdRefreshLog = New DevExpress.XtraEditors.SimpleButton()
        Me.ddptodt = New DevExpress.XtraEditors.DateEdit()
        Me.ddpfromdt = New DevExpress.XtraEditors.DateEdit()
        Me.lblfromdt = New DevExpress.XtraEditors.LabelControl()
        Me.lbltodt = New DevExpress.XtraEditors.LabelControl()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        CType(Me.barMgrUcc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNewM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconClientList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwClientList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repochkld, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1354, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpCDSLAccountSignature, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCDSLAccountSignature.SuspendLayout()
        CType(Me.picBonsdlSignature.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picldsignature.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBocdslSignature.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpCDSLPOASignature, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCDSLPOASignature.SuspendLayout()
        CType(Me.picCDSLPOASignature.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNsdlPOASignature.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.grconDummyClientlist, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwDummyClientlist, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.tbpagVerifyClient.SuspendLayout()
        Me.tbpagVerifyLog.SuspendLayout()
        CType(Me.grConAutoProcessLog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrvwAutoProcessLog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pnldate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pnldate.SuspendLayout()
        CType(Me.ddptodt.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddptodt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpfromdt.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpfromdt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'barMgrUcc
        '
        Me.barMgrUcc.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar4})
        Me.barMgrUcc.DockControls.Add(Me.barDockControlTop)
        Me.barMgrUcc.DockControls.Add(Me.barDockControlBottom)
        Me.barMgrUcc.DockControls.Add(Me.barDockControlLeft)
        Me.barMgrUcc.DockControls.Add(Me.barDockControlRight)
        Me.barMgrUcc.Form = Me
        Me.barMgrUcc.Images = Me.ImageCollectionNewM
        '
        'Bar4
        '
        Me.Bar4.BarName = "Tools"
        Me.Bar4.DockCol = 0
        Me.Bar4.DockRow = 0
        Me.Bar4.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar4.Text = "Tools"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.barMgrUcc
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(1016, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 541)
        Me.barDockControlBottom.Manager = Me.barMgrUcc
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(1016, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.barMgrUcc
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 512)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1016, 29)
        Me.barDockControlRight.Manager = Me.barMgrUcc
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 512)
        '
        'ImageCollectionNewM
        '
        Me.ImageCollectionNewM.ImageStream = CType(resources.GetObject("ImageCollectionNewM.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNewM.InsertGalleryImage("add_16x16.png", "images/actions/add_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/add_16x16.png"), 0)
        Me.ImageCollectionNewM.Images.SetKeyName(0, "add_16x16.png")
        Me.ImageCollectionNewM.Images.SetKeyName(1, "icon-surface-pink-problem.svg")
        Me.ImageCollectionNewM.Images.SetKeyName(2, "remarks.png")
        Me.ImageCollectionNewM.Images.SetKeyName(3, "Excel_16X16")
        Me.ImageCollectionNewM.Images.SetKeyName(4, "Redo_16x16.png")
        Me.ImageCollectionNewM.InsertGalleryImage("English_NewYork_32x32.png", "images/flag/English_NewYork_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/flag/English_NewYork_32x32.png"), 5)
        Me.ImageCollectionNewM.Images.SetKeyName(5, "English_NewYork_32x32.png")
        '
        'grconClientList
        '
        Me.grconClientList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grconClientList.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconClientList.Location = New System.Drawing.Point(2, 2)
        Me.grconClientList.MainView = Me.grvwClientList
        Me.grconClientList.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconClientList.Name = "grconClientList"
        Me.grconClientList.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.Repochkld, Me.RepositoryItemCheckEdit1354})
        Me.grconClientList.Size = New System.Drawing.Size(1006, 324)
        Me.grconClientList.TabIndex = 5
        Me.grconClientList.TabStop = False
        Me.grconClientList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwClientList})
        '
        'grvwClientList
        '
        Me.grvwClientList.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn4, Me.GridColumn5, Me.GridColumn7, Me.GridColumn2, Me.GridColumn6, Me.GridColumn18, Me.GridColumn14, Me.GridColumn15, Me.NACCOUNTTYPE, Me.GridColumn11, Me.GridColumn1, Me.GridColumn8, Me.GridColumn9, Me.GridColumn10, Me.GridColumn3, Me.GridColumn12, Me.GridColumn13, Me.GridColumn16, Me.GridColumn17})
        Me.grvwClientList.GridControl = Me.grconClientList
        Me.grvwClientList.GroupSummary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridGroupSummaryItem(DevExpress.Data.SummaryItemType.Count, "BENIDNO", Me.GridColumn6, "")})
        Me.grvwClientList.Name = "grvwClientList"
        Me.grvwClientList.OptionsView.ColumnAutoWidth = False
        Me.grvwClientList.OptionsView.ShowAutoFilterRow = True
        Me.grvwClientList.OptionsView.ShowFooter = True
        Me.grvwClientList.OptionsView.ShowGroupPanel = False
        Me.grvwClientList.OptionsView.ShowViewCaption = True
        Me.grvwClientList.ViewCaption = "All Client List"
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn4.AppearanceHeader.Options.UseFont = True
        Me.GridColumn4.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn4.Caption = "Tran Dt"
        Me.GridColumn4.FieldName = "CREATEDDATE"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.AllowEdit = False
        Me.GridColumn4.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count)})
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 0
        '
        'GridColumn5
        '
        Me.GridColumn5.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn5.AppearanceHeader.Options.UseFont = True
        Me.GridColumn5.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn5.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn5.Caption = "Unique Client Code"
        Me.GridColumn5.FieldName = "BENBOID"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.OptionsColumn.AllowEdit = False
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 1
        Me.GridColumn5.Width = 150
        '
        'GridColumn7
        '
        Me.GridColumn7.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.GridColumn7.AppearanceHeader.Options.UseFont = True
        Me.GridColumn7.Caption = "Account Type"
        Me.GridColumn7.FieldName = "BRANAME"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 2
        Me.GridColumn7.Width = 150
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn2.AppearanceHeader.Options.UseFont = True
        Me.GridColumn2.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn2.Caption = "Client Code"
        Me.GridColumn2.FieldName = "BENACCNO"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 3
        '
        'GridColumn6
        '
        Me.GridColumn6.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn6.AppearanceHeader.Options.UseFont = True
        Me.GridColumn6.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn6.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn6.Caption = "Client id"
        Me.GridColumn6.ColumnEdit = Me.Repochkld
        Me.GridColumn6.FieldName = "BENIDNO"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 4
        '
        'Repochkld
        '
        Me.Repochkld.AutoHeight = False
        Me.Repochkld.Caption = "Check"
        Me.Repochkld.Name = "Repochkld"
        Me.Repochkld.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.Repochkld.ValueChecked = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Repochkld.ValueGrayed = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Repochkld.ValueUnchecked = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'GridColumn18
        '
        Me.GridColumn18.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn18.AppearanceHeader.Options.UseFont = True
        Me.GridColumn18.Caption = "Account Opening Date"
        Me.GridColumn18.FieldName = "BENOPNDATE"
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 5
        Me.GridColumn18.Width = 100
        '
        'GridColumn14
        '
        Me.GridColumn14.Caption = "Unique Client Code"
        Me.GridColumn14.FieldName = "CREATEDDATE"
        Me.GridColumn14.Name = "GridColumn14"
        '
        'GridColumn15
        '
        Me.GridColumn15.Caption = "Client Code"
        Me.GridColumn15.FieldName = "BENACCNOR"
        Me.GridColumn15.Name = "GridColumn15"
        '
        'NACCOUNTTYPE
        '
        Me.NACCOUNTTYPE.Caption = "GridColumn16"
        Me.NACCOUNTTYPE.FieldName = "NACCOUNTTYPE"
        Me.NACCOUNTTYPE.Name = "NACCOUNTTYPE"
        '
        'GridColumn11
        '
        Me.GridColumn11.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.GridColumn11.AppearanceHeader.Options.UseFont = True
        Me.GridColumn11.Caption = "Non Individual Holder Name"
        Me.GridColumn11.FieldName = "BENINRPENAME"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.Width = 150
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.GridColumn1.AppearanceHeader.Options.UseFont = True
        Me.GridColumn1.Caption = "PAN No"
        Me.GridColumn1.FieldName = "BENPAN"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 6
        Me.GridColumn1.Width = 150
        '
        'GridColumn8
        '
        Me.GridColumn8.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.GridColumn8.AppearanceHeader.Options.UseFont = True
        Me.GridColumn8.Caption = "Guardian Name"
        Me.GridColumn8.FieldName = "BENGNAME"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 7
        Me.GridColumn8.Width = 150
        '
        'GridColumn9
        '
        Me.GridColumn9.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.GridColumn9.AppearanceHeader.Options.UseFont = True
        Me.GridColumn9.Caption = "Middle Name"
        Me.GridColumn9.FieldName = "BENMNAME"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 8
        Me.GridColumn9.Width = 150
        '
        'GridColumn10
        '
        Me.GridColumn10.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.GridColumn10.AppearanceHeader.Options.UseFont = True
        Me.GridColumn10.Caption = "Last Name"
        Me.GridColumn10.FieldName = "BENLNAME"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 9
        Me.GridColumn10.Width = 150
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.GridColumn3.AppearanceHeader.Options.UseFont = True
        Me.GridColumn3.Caption = "Belongs To"
        Me.GridColumn3.FieldName = "BENLONGSTO"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 10
        Me.GridColumn3.Width = 100
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "BENBRCCODE"
        Me.GridColumn12.FieldName = "BENBRCCODE"
        Me.GridColumn12.Name = "GridColumn12"
        '
        'GridColumn13
        '
        Me.GridColumn13.Caption = "BRANCH_NAME"
        Me.GridColumn13.FieldName = "BRANCH_NAME"
        Me.GridColumn13.Name = "GridColumn13"
        '
        'GridColumn16
        '
        Me.GridColumn16.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.GridColumn16.AppearanceHeader.Options.UseFont = True
        Me.GridColumn16.Caption = "Depository Type"
        Me.GridColumn16.FieldName = "BENDPTYPE"
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 11
        Me.GridColumn16.Width = 150
        '
        'GridColumn17
        '
        Me.GridColumn17.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.GridColumn17.AppearanceHeader.Options.UseFont = True
        Me.GridColumn17.Caption = "email id"
        Me.GridColumn17.FieldName = "BENEMAIL"
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.Visible = True
        Me.GridColumn17.VisibleIndex = 12
        Me.GridColumn17.Width = 150
        '
        'RepositoryItemCheckEdit1354
        '
        Me.RepositoryItemCheckEdit1354.AutoHeight = False
        Me.RepositoryItemCheckEdit1354.Caption = "Check"
        Me.RepositoryItemCheckEdit1354.Name = "RepositoryItemCheckEdit1354"
        '
        'grpCDSLAccountSignature
        '
        Me.grpCDSLAccountSignature.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCDSLAccountSignature.Appearance.Options.UseFont = True
        Me.grpCDSLAccountSignature.Appearance.Options.UseTextOptions = True
        Me.grpCDSLAccountSignature.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grpCDSLAccountSignature.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCDSLAccountSignature.AppearanceCaption.Options.UseFont = True
        Me.grpCDSLAccountSignature.Controls.Add(Me.picBonsdlSignature)
        Me.grpCDSLAccountSignature.Controls.Add(Me.picldsignature)
        Me.grpCDSLAccountSignature.Controls.Add(Me.picBocdslSignature)
        Me.grpCDSLAccountSignature.Dock = System.Windows.Forms.DockStyle.Left
        Me.grpCDSLAccountSignature.Location = New System.Drawing.Point(2, 2)
        Me.grpCDSLAccountSignature.Margin = New System.Windows.Forms.Padding(4)
        Me.grpCDSLAccountSignature.Name = "grpCDSLAccountSignature"
        Me.grpCDSLAccountSignature.Size = New System.Drawing.Size(529, 151)
        Me.grpCDSLAccountSignature.TabIndex = 326
        Me.grpCDSLAccountSignature.Text = "NSDL ACCOUNT CLOSURE FORM"
        '
        'picBonsdlSignature
        '
        Me.picBonsdlSignature.Cursor = System.Windows.Forms.Cursors.Default
        Me.picBonsdlSignature.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picBonsdlSignature.Location = New System.Drawing.Point(160, 21)
        Me.picBonsdlSignature.Name = "picBonsdlSignature"
        Me.picBonsdlSignature.Properties.ReadOnly = True
        Me.picBonsdlSignature.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.picBonsdlSignature.Size = New System.Drawing.Size(240, 128)
        Me.picBonsdlSignature.TabIndex = 3
        '
        'picldsignature
        '
        Me.picldsignature.Cursor = System.Windows.Forms.Cursors.Default
        Me.picldsignature.Dock = System.Windows.Forms.DockStyle.Right
        Me.picldsignature.Location = New System.Drawing.Point(400, 21)
        Me.picldsignature.Name = "picldsignature"
        Me.picldsignature.Properties.ReadOnly = True
        Me.picldsignature.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.picldsignature.Size = New System.Drawing.Size(127, 128)
        Me.picldsignature.TabIndex = 2
        '
        'picBocdslSignature
        '
        Me.picBocdslSignature.Cursor = System.Windows.Forms.Cursors.Default
        Me.picBocdslSignature.Dock = System.Windows.Forms.DockStyle.Left
        Me.picBocdslSignature.Location = New System.Drawing.Point(2, 21)
        Me.picBocdslSignature.Name = "picBocdslSignature"
        Me.picBocdslSignature.Properties.ReadOnly = True
        Me.picBocdslSignature.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.picBocdslSignature.Size = New System.Drawing.Size(158, 128)
        Me.picBocdslSignature.TabIndex = 0
        '
        'grpCDSLPOASignature
        '
        Me.grpCDSLPOASignature.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCDSLPOASignature.Appearance.Options.UseFont = True
        Me.grpCDSLPOASignature.Appearance.Options.UseTextOptions = True
        Me.grpCDSLPOASignature.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grpCDSLPOASignature.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCDSLPOASignature.AppearanceCaption.Options.UseFont = True
        Me.grpCDSLPOASignature.Controls.Add(Me.picCDSLPOASignature)
        Me.grpCDSLPOASignature.Controls.Add(Me.picNsdlPOASignature)
        Me.grpCDSLPOASignature.Dock = System.Windows.Forms.DockStyle.Left
        Me.grpCDSLPOASignature.Location = New System.Drawing.Point(531, 2)
        Me.grpCDSLPOASignature.Margin = New System.Windows.Forms.Padding(4)
        Me.grpCDSLPOASignature.Name = "grpCDSLPOASignature"
        Me.grpCDSLPOASignature.Size = New System.Drawing.Size(483, 151)
        Me.grpCDSLPOASignature.TabIndex = 327
        Me.grpCDSLPOASignature.Text = "NSDL POA FORM"
        '
        'picCDSLPOASignature
        '
        Me.picCDSLPOASignature.Cursor = System.Windows.Forms.Cursors.Default
        Me.picCDSLPOASignature.Dock = System.Windows.Forms.DockStyle.Left
        Me.picCDSLPOASignature.Location = New System.Drawing.Point(2, 21)
        Me.picCDSLPOASignature.Name = "picCDSLPOASignature"
        Me.picCDSLPOASignature.Properties.ReadOnly = True
        Me.picCDSLPOASignature.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.picCDSLPOASignature.Size = New System.Drawing.Size(269, 128)
        Me.picCDSLPOASignature.TabIndex = 2
        '
        'picNsdlPOASignature
        '
        Me.picNsdlPOASignature.Cursor = System.Windows.Forms.Cursors.Default
        Me.picNsdlPOASignature.Dock = System.Windows.Forms.DockStyle.Right
        Me.picNsdlPOASignature.Location = New System.Drawing.Point(271, 21)
        Me.picNsdlPOASignature.Name = "picNsdlPOASignature"
        Me.picNsdlPOASignature.Properties.ReadOnly = True
        Me.picNsdlPOASignature.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.picNsdlPOASignature.Size = New System.Drawing.Size(210, 128)
        Me.picNsdlPOASignature.TabIndex = 1
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.grpCDSLPOASignature)
        Me.GroupControl1.Controls.Add(Me.grpCDSLAccountSignature)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupControl1.Location = New System.Drawing.Point(0, 328)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.ShowCaption = False
        Me.GroupControl1.Size = New System.Drawing.Size(1010, 155)
        Me.GroupControl1.TabIndex = 327
        Me.GroupControl1.Text = "GroupControl1"
        '
        'GroupControl2
        '
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.GroupControl2.Controls.Add(Me.grconDummyClientlist)
        Me.GroupControl2.Controls.Add(Me.grconClientList)
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl2.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.ShowCaption = False
        Me.GroupControl2.Size = New System.Drawing.Size(1010, 328)
        Me.GroupControl2.TabIndex = 328
        Me.GroupControl2.Text = "Account Closure Signature Details"
        '
        'grconDummyClientlist
        '
        Me.grconDummyClientlist.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconDummyClientlist.Location = New System.Drawing.Point(622, 337)
        Me.grconDummyClientlist.MainView = Me.grvwDummyClientlist
        Me.grconDummyClientlist.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconDummyClientlist.Name = "grconDummyClientlist"
        Me.grconDummyClientlist.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit3, Me.RepositoryItemCheckEdit4})
        Me.grconDummyClientlist.Size = New System.Drawing.Size(27, 22)
        Me.grconDummyClientlist.TabIndex = 311
        Me.grconDummyClientlist.TabStop = False
        Me.grconDummyClientlist.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwDummyClientlist})
        Me.grconDummyClientlist.Visible = False
        '
        'grvwDummyClientlist
        '
        Me.grvwDummyClientlist.ActiveFilterEnabled = False
        Me.grvwDummyClientlist.GridControl = Me.grconDummyClientlist
        Me.grvwDummyClientlist.Name = "grvwDummyClientlist"
        Me.grvwDummyClientlist.OptionsView.ColumnAutoWidth = False
        Me.grvwDummyClientlist.OptionsView.ShowAutoFilterRow = True
        Me.grvwDummyClientlist.OptionsView.ShowFooter = True
        Me.grvwDummyClientlist.OptionsView.ShowGroupPanel = False
        Me.grvwDummyClientlist.ViewCaption = "All Client List"
        '
        'RepositoryItemCheckEdit3
        '
        Me.RepositoryItemCheckEdit3.AutoHeight = False
        Me.RepositoryItemCheckEdit3.Caption = "Check"
        Me.RepositoryItemCheckEdit3.Name = "RepositoryItemCheckEdit3"
        Me.RepositoryItemCheckEdit3.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.RepositoryItemCheckEdit3.ValueChecked = New Decimal(New Integer() {1, 0, 0, 0})
        Me.RepositoryItemCheckEdit3.ValueGrayed = New Decimal(New Integer() {0, 0, 0, 0})
        Me.RepositoryItemCheckEdit3.ValueUnchecked = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'RepositoryItemCheckEdit4
        '
        Me.RepositoryItemCheckEdit4.AutoHeight = False
        Me.RepositoryItemCheckEdit4.Caption = "Check"
        Me.RepositoryItemCheckEdit4.Name = "RepositoryItemCheckEdit4"
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.Location = New System.Drawing.Point(0, 29)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.tbpagVerifyClient
        Me.XtraTabControl1.Size = New System.Drawing.Size(1016, 512)
        Me.XtraTabControl1.TabIndex = 6
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tbpagVerifyClient, Me.tbpagVerifyLog})
        '
        'tbpagVerifyClient
        '
        Me.tbpagVerifyClient.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbpagVerifyClient.Appearance.Header.Options.UseFont = True
        Me.tbpagVerifyClient.Appearance.HeaderActive.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbpagVerifyClient.Appearance.HeaderActive.Options.UseFont = True
        Me.tbpagVerifyClient.Appearance.HeaderDisabled.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbpagVerifyClient.Appearance.HeaderDisabled.Options.UseFont = True
        Me.tbpagVerifyClient.Appearance.HeaderHotTracked.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.tbpagVerifyClient.Appearance.HeaderHotTracked.Options.UseFont = True
        Me.tbpagVerifyClient.Controls.Add(Me.GroupControl2)
        Me.tbpagVerifyClient.Controls.Add(Me.GroupControl1)
        Me.tbpagVerifyClient.Name = "tbpagVerifyClient"
        Me.tbpagVerifyClient.Size = New System.Drawing.Size(1010, 483)
        Me.tbpagVerifyClient.Text = "Account Closure List"
        '
        'tbpagVerifyLog
        '
        Me.tbpagVerifyLog.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.tbpagVerifyLog.Appearance.Header.Options.UseFont = True
        Me.tbpagVerifyLog.Appearance.HeaderActive.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.tbpagVerifyLog.Appearance.HeaderActive.Options.UseFont = True
        Me.tbpagVerifyLog.Appearance.HeaderDisabled.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.tbpagVerifyLog.Appearance.HeaderDisabled.Options.UseFont = True
        Me.tbpagVerifyLog.Controls.Add(Me.grConAutoProcessLog)
        Me.tbpagVerifyLog.Controls.Add(Me.Pnldate)
        Me.tbpagVerifyLog.Name = "tbpagVerifyLog"
        Me.tbpagVerifyLog.Size = New System.Drawing.Size(1010, 483)
        Me.tbpagVerifyLog.Text = "Client Account Closure Log"
        '
        'grConAutoProcessLog
        '
        Me.grConAutoProcessLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConAutoProcessLog.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConAutoProcessLog.Location = New System.Drawing.Point(0, 54)
        Me.grConAutoProcessLog.MainView = Me.GrvwAutoProcessLog
        Me.grConAutoProcessLog.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConAutoProcessLog.Name = "grConAutoProcessLog"
        Me.grConAutoProcessLog.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1, Me.RepositoryItemCheckEdit2})
        Me.grConAutoProcessLog.Size = New System.Drawing.Size(1010, 429)
        Me.grConAutoProcessLog.TabIndex = 310
        Me.grConAutoProcessLog.TabStop = False
        Me.grConAutoProcessLog.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GrvwAutoProcessLog})
        '
        'GrvwAutoProcessLog
        '
        Me.GrvwAutoProcessLog.GridControl = Me.grConAutoProcessLog
        Me.GrvwAutoProcessLog.Name = "GrvwAutoProcessLog"
        Me.GrvwAutoProcessLog.OptionsView.ColumnAutoWidth = False
        Me.GrvwAutoProcessLog.OptionsView.ShowAutoFilterRow = True
        Me.GrvwAutoProcessLog.OptionsView.ShowFooter = True
        Me.GrvwAutoProcessLog.OptionsView.ShowGroupPanel = False
        Me.GrvwAutoProcessLog.ViewCaption = "All Client List"
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Caption = "Check"
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        Me.RepositoryItemCheckEdit1.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.RepositoryItemCheckEdit1.ValueChecked = New Decimal(New Integer() {1, 0, 0, 0})
        Me.RepositoryItemCheckEdit1.ValueGrayed = New Decimal(New Integer() {0, 0, 0, 0})
        Me.RepositoryItemCheckEdit1.ValueUnchecked = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'RepositoryItemCheckEdit2
        '
        Me.RepositoryItemCheckEdit2.AutoHeight = False
        Me.RepositoryItemCheckEdit2.Caption = "Check"
        Me.RepositoryItemCheckEdit2.Name = "RepositoryItemCheckEdit2"
        '
        'Pnldate
        '
        Me.Pnldate.Controls.Add(Me.cmdExcel)
        Me.Pnldate.Controls.Add(Me.cmdRefreshLog)
        Me.Pnldate.Controls.Add(Me.ddptodt)
        Me.Pnldate.Controls.Add(Me.ddpfromdt)
        Me.Pnldate.Controls.Add(Me.lblfromdt)
        Me.Pnldate.Controls.Add(Me.lbltodt)
        Me.Pnldate.Dock = System.Windows.Forms.DockStyle.Top
        Me.Pnldate.Location = New System.Drawing.Point(0, 0)
        Me.Pnldate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Pnldate.Name = "Pnldate"
        Me.Pnldate.Size = New System.Drawing.Size(1010, 54)
        Me.Pnldate.TabIndex = 309
        '
        'cmdExcel
        '
        Me.cmdExcel.ImageOptions.Image = CType(resources.GetObject("cmdExcel.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdExcel.ImageOptions.ImageIndex = 3
        Me.cmdExcel.Location = New System.Drawing.Point(428, 8)
        Me.cmdExcel.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(39, 38)
        Me.cmdExcel.TabIndex = 324
        Me.cmdExcel.ToolTip = "Excel Conversion"
        '
        'cmdRefreshLog
        '
        Me.cmdRefreshLog.ImageOptions.Image = CType(resources.GetObject("cmdRefreshLog.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdRefreshLog.ImageOptions.ImageIndex = 0
        Me.cmdRefreshLog.Location = New System.Drawing.Point(379, 8)
        Me.cmdRefreshLog.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdRefreshLog.Name = "cmdRefreshLog"
        Me.cmdRefreshLog.Size = New System.Drawing.Size(39, 38)
        Me.cmdRefreshLog.TabIndex = 323
        Me.cmdRefreshLog.ToolTip = "Refresh Log Detail"
        '
        'ddptodt
        '
        Me.ddptodt.AllowDrop = True
        Me.ddptodt.EditValue = New Date(CType(0, Long))
        Me.ddptodt.EnterMoveNextControl = True
        Me.ddptodt.Location = New System.Drawing.Point(250, 16)
        Me.ddptodt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddptodt.Name = "ddptodt"
        Me.ddptodt.Properties.AutoHeight = False
        Me.ddptodt.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddptodt.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddptodt.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.ddptodt.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddptodt.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.ddptodt.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddptodt.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.ddptodt.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddptodt.Size = New System.Drawing.Size(105, 23)
        Me.ddptodt.StyleController = Me.stccLabelController
        Me.ddptodt.TabIndex = 306
        '
        'ddpfromdt
        '
        Me.ddpfromdt.AllowDrop = True
        Me.ddpfromdt.EditValue = New Date(CType(0, Long))
        Me.ddpfromdt.EnterMoveNextControl = True
        Me.ddpfromdt.Location = New System.Drawing.Point(84, 16)
        Me.ddpfromdt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddpfromdt.Name = "ddpfromdt"
        Me.ddpfromdt.Properties.AutoHeight = False
        Me.ddpfromdt.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpfromdt.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpfromdt.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.ddpfromdt.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpfromdt.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.ddpfromdt.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpfromdt.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.ddpfromdt.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpfromdt.Size = New System.Drawing.Size(99, 23)
        Me.ddpfromdt.StyleController = Me.stccLabelController
        Me.ddpfromdt.TabIndex = 305
        '
        'lblfromdt
        '
        Me.lblfromdt.Location = New System.Drawing.Point(9, 19)
        Me.lblfromdt.Name = "lblfromdt"
        Me.lblfromdt.Size = New System.Drawing.Size(63, 16)
        Me.lblfromdt.StyleController = Me.stccLabelController
        Me.lblfromdt.TabIndex = 303
        Me.lblfromdt.Text = "From Date"
        '
        'lbltodt
        '
        Me.lbltodt.Location = New System.Drawing.Point(193, 19)
        Me.lbltodt.Name = "lbltodt"
        Me.lbltodt.Size = New System.Drawing.Size(47, 16)
        Me.lbltodt.StyleController = Me.stccLabelController
        Me.lbltodt.TabIndex = 304
        Me.lbltodt.Text = "To Date"
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'frmAutoProcessAccount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 541)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmAutoProcessAccount"
        Me.Text = "Client Account Closure Form"
        CType(Me.barMgrUcc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNewM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconClientList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwClientList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repochkld, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1354, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpCDSLAccountSignature, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCDSLAccountSignature.ResumeLayout(False)
        CType(Me.picBonsdlSignature.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picldsignature.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBocdslSignature.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpCDSLPOASignature, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCDSLPOASignature.ResumeLayout(False)
        CType(Me.picCDSLPOASignature.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNsdlPOASignature.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.grconDummyClientlist, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwDummyClientlist, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.tbpagVerifyClient.ResumeLayout(False)
        Me.tbpagVerifyLog.ResumeLayout(False)
        CType(Me.grConAutoProcessLog, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrvwAutoProcessLog, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pnldate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pnldate.ResumeLayout(False)
        Me.Pnldate.PerformLayout()
        CType(Me.ddptodt.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddptodt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpfromdt.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpfromdt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
