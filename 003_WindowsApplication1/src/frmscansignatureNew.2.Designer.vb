Partial Class frmscansignatureNew
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmscansignatureNew))
        GridLevelNode1 = New DevExpress.XtraGrid.GridLevelNode()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.chkScan = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.StyleController1 = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.chkScanAuth = New DevExpress.XtraEditors.CheckEdit()
        Me.pnlscanoptions = New DevExpress.XtraEditors.PanelControl()
        Me.lblscanoptions = New DevExpress.XtraEditors.LabelControl()
        Me.btnExit = New DevExpress.XtraEditors.SimpleButton()
        Me.btnResetScanner = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.AxImgMain = New DevExpress.XtraEditors.PictureEdit()
        Me.btnRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.lblactype = New DevExpress.XtraEditors.LabelControl()
        Me.leActype = New DevExpress.XtraEditors.LookUpEdit()
        Me.btnScanSignature = New DevExpress.XtraEditors.SimpleButton()
        Me.btnSelectScanner = New DevExpress.XtraEditors.SimpleButton()
        Me.RepositoryItemComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.grpclsign = New DevExpress.XtraEditors.GroupControl()
        Me.ImgCl = New DevExpress.XtraEditors.PictureEdit()
        Me.grConClient = New DevExpress.XtraGrid.GridControl()
        Me.grViewClient = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repCheckSelection = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.rdgrptypeofrecord = New DevExpress.XtraEditors.RadioGroup()
        Me.grConNSDlAuthSign = New DevExpress.XtraGrid.GridControl()
        Me.grViewNSDlAuthSign = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.TextEdit1 = New DevExpress.XtraEditors.TextEdit()
        Me.btnImportSign = New DevExpress.XtraEditors.SimpleButton()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        CType(Me.chkScan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkScanAuth.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlscanoptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlscanoptions.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.AxImgMain.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leActype.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpclsign, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpclsign.SuspendLayout()
        CType(Me.ImgCl.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConClient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grViewClient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repCheckSelection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rdgrptypeofrecord.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConNSDlAuthSign, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grViewNSDlAuthSign, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridColumn16
        '
        Me.GridColumn16.Caption = "Ref. No."
        Me.GridColumn16.FieldName = "NREFERENCENO"
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 1
        Me.GridColumn16.Width = 32
        '
        'GridColumn13
        '
        Me.GridColumn13.Caption = "Reference"
        Me.GridColumn13.FieldName = "CREFERENCE"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.OptionsColumn.AllowEdit = False
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 3
        Me.GridColumn13.Width = 60
        '
        'GridColumn14
        '
        Me.GridColumn14.Caption = "Signatoryid"
        Me.GridColumn14.FieldName = "CSIGNATORYID"
        Me.GridColumn14.Name = "GridColumn14"
        '
        'GridColumn17
        '
        Me.GridColumn17.Caption = "Scan"
        Me.GridColumn17.ColumnEdit = Me.chkScan
        Me.GridColumn17.FieldName = "CSCAN"
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.Visible = True
        Me.GridColumn17.VisibleIndex = 4
        Me.GridColumn17.Width = 43
        '
        'chkScan
        '
        Me.chkScan.AutoHeight = False
        Me.chkScan.Caption = "Check"
        Me.chkScan.Name = "chkScan"
        Me.chkScan.ValueChecked = 1
        Me.chkScan.ValueGrayed = 0
        Me.chkScan.ValueUnchecked = 0
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "LD_REFRESH.png")
        Me.ImageCollection1.Images.SetKeyName(1, "LD_SCAN.png")
        Me.ImageCollection1.Images.SetKeyName(2, "LD_EXIT.png")
        Me.ImageCollection1.Images.SetKeyName(3, "LD_SEARCH.png")
        '
        'StyleController1
        '
        Me.StyleController1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController1.Appearance.Options.UseFont = True
        Me.StyleController1.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.StyleController1.AppearanceDisabled.Options.UseFont = True
        Me.StyleController1.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.StyleController1.AppearanceDropDown.Options.UseFont = True
        Me.StyleController1.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.StyleController1.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController1.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.StyleController1.AppearanceFocused.Options.UseFont = True
        Me.StyleController1.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.StyleController1.AppearanceReadOnly.Options.UseFont = True
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "Signatory Name"
        Me.GridColumn12.FieldName = "CSIGNATORYNAME"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 2
        Me.GridColumn12.Width = 116
        '
        'chkScanAuth
        '
        Me.chkScanAuth.Location = New System.Drawing.Point(608, 350)
        Me.chkScanAuth.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkScanAuth.Name = "chkScanAuth"
        Me.chkScanAuth.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkScanAuth.Properties.Appearance.Options.UseFont = True
        Me.chkScanAuth.Properties.Caption = "Scan Authorised Signatory Sign"
        Me.chkScanAuth.Size = New System.Drawing.Size(205, 19)
        Me.chkScanAuth.TabIndex = 133349
        '
        'pnlscanoptions
        '
        Me.pnlscanoptions.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.pnlscanoptions.Controls.Add(Me.lblscanoptions)
        Me.pnlscanoptions.Location = New System.Drawing.Point(320, -31)
        Me.pnlscanoptions.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlscanoptions.Name = "pnlscanoptions"
        Me.pnlscanoptions.Size = New System.Drawing.Size(285, 18)
        Me.pnlscanoptions.TabIndex = 133343
        '
        'lblscanoptions
        '
        Me.lblscanoptions.Location = New System.Drawing.Point(81, 0)
        Me.lblscanoptions.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblscanoptions.Name = "lblscanoptions"
        Me.lblscanoptions.Size = New System.Drawing.Size(90, 14)
        Me.lblscanoptions.StyleController = Me.StyleController1
        Me.lblscanoptions.TabIndex = 33
        Me.lblscanoptions.Text = "Scanning Options"
        '
        'btnExit
        '
        Me.btnExit.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.Appearance.Options.UseFont = True
        Me.btnExit.Image = My.Resources.Resources.LD_EXIT
        Me.btnExit.ImageIndex = 2
        Me.btnExit.ImageList = Me.ImageCollection1
        Me.btnExit.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnExit.Location = New System.Drawing.Point(495, 37)
        Me.btnExit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(56, 45)
        Me.btnExit.StyleController = Me.StyleController1
        Me.btnExit.TabIndex = 133341
        Me.btnExit.Text = "Exit"
        Me.btnExit.ToolTip = "Exit (Ctrl+X)"
        '
        'btnResetScanner
        '
        Me.btnResetScanner.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnResetScanner.Appearance.Options.UseFont = True
        Me.btnResetScanner.Location = New System.Drawing.Point(839, 45)
        Me.btnResetScanner.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnResetScanner.Name = "btnResetScanner"
        Me.btnResetScanner.Size = New System.Drawing.Size(81, 36)
        Me.btnResetScanner.StyleController = Me.StyleController1
        Me.btnResetScanner.TabIndex = 133342
        Me.btnResetScanner.Text = "&Reset Device"
        '
        'GroupControl1
        '
        Me.GroupControl1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.Appearance.Options.UseFont = True
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.AppearanceCaption.Options.UseTextOptions = True
        Me.GroupControl1.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GroupControl1.Controls.Add(Me.AxImgMain)
        Me.GroupControl1.Location = New System.Drawing.Point(606, 86)
        Me.GroupControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(315, 132)
        Me.GroupControl1.TabIndex = 133344
        Me.GroupControl1.Text = "Scanned Signature"
        '
        'AxImgMain
        '
        Me.AxImgMain.Location = New System.Drawing.Point(4, 24)
        Me.AxImgMain.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.AxImgMain.Name = "AxImgMain"
        Me.AxImgMain.Size = New System.Drawing.Size(306, 97)
        Me.AxImgMain.TabIndex = 0
        '
        'btnRefresh
        '
        Me.btnRefresh.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRefresh.Appearance.Options.UseFont = True
        Me.btnRefresh.Image = My.Resources.Resources.LD_REFRESH
        Me.btnRefresh.ImageIndex = 0
        Me.btnRefresh.ImageList = Me.ImageCollection1
        Me.btnRefresh.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.btnRefresh.Location = New System.Drawing.Point(434, 37)
        Me.btnRefresh.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(56, 45)
        Me.btnRefresh.StyleController = Me.StyleController1
        Me.btnRefresh.TabIndex = 133337
        Me.btnRefresh.Text = "Refresh"
        Me.btnRefresh.ToolTip = "Refresh (Ctrl+R)"
        '
        'lblactype
        '
        Me.lblactype.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblactype.Location = New System.Drawing.Point(-10, -26)
        Me.lblactype.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblactype.Name = "lblactype"
        Me.lblactype.Size = New System.Drawing.Size(45, 14)
        Me.lblactype.TabIndex = 133345
        Me.lblactype.Text = "A/c Type"
        '
        'leActype
        '
        Me.leActype.Location = New System.Drawing.Point(64, 50)
        Me.leActype.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leActype.Name = "leActype"
        Me.leActype.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leActype.Properties.Appearance.Options.UseFont = True
        Me.leActype.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leActype.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CACCOUNTDESC", "Acctdesc"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NACCOUNTTYPE", "Actype")})
        Me.leActype.Properties.DisplayMember = "CACCOUNTDESC"
        Me.leActype.Properties.NullText = ""
        Me.leActype.Properties.ValueMember = "NACCOUNTTYPE"
        Me.leActype.Size = New System.Drawing.Size(317, 20)
        Me.leActype.TabIndex = 133336
        '
        'btnScanSignature
        '
        Me.btnScanSignature.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnScanSignature.Appearance.Options.UseFont = True
        Me.btnScanSignature.Location = New System.Drawing.Point(606, 45)
        Me.btnScanSignature.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnScanSignature.Name = "btnScanSignature"
        Me.btnScanSignature.Size = New System.Drawing.Size(69, 36)
        Me.btnScanSignature.StyleController = Me.StyleController1
        Me.btnScanSignature.TabIndex = 133339
        Me.btnScanSignature.Text = "&Start Scan"
        '
        'btnSelectScanner
        '
        Me.btnSelectScanner.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSelectScanner.Appearance.Options.UseFont = True
        Me.btnSelectScanner.Location = New System.Drawing.Point(753, 45)
        Me.btnSelectScanner.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnSelectScanner.Name = "btnSelectScanner"
        Me.btnSelectScanner.Size = New System.Drawing.Size(83, 35)
        Me.btnSelectScanner.StyleController = Me.StyleController1
        Me.btnSelectScanner.TabIndex = 133338
        Me.btnSelectScanner.Text = "Select &Device"
        '
        'RepositoryItemComboBox1
        '
        Me.RepositoryItemComboBox1.AutoHeight = False
        Me.RepositoryItemComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox1.Items.AddRange(New Object() {"First Holder", "Second Holder", "Third Holder"})
        Me.RepositoryItemComboBox1.Name = "RepositoryItemComboBox1"
        '
        'grpclsign
        '
        Me.grpclsign.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpclsign.Appearance.Options.UseFont = True
        Me.grpclsign.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.grpclsign.AppearanceCaption.Options.UseFont = True
        Me.grpclsign.AppearanceCaption.Options.UseTextOptions = True
        Me.grpclsign.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grpclsign.Controls.Add(Me.ImgCl)
        Me.grpclsign.Location = New System.Drawing.Point(606, 223)
        Me.grpclsign.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grpclsign.Name = "grpclsign"
        Me.grpclsign.Size = New System.Drawing.Size(315, 125)
        Me.grpclsign.TabIndex = 133347
        Me.grpclsign.Text = "Client Signature"
        '
        'ImgCl
        '
        Me.ImgCl.Location = New System.Drawing.Point(4, 25)
        Me.ImgCl.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ImgCl.Name = "ImgCl"
        Me.ImgCl.Size = New System.Drawing.Size(306, 97)
        Me.ImgCl.TabIndex = 1
        '
        'grConClient
        '
        Me.grConClient.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConClient.Location = New System.Drawing.Point(6, 86)
        Me.grConClient.MainView = Me.grViewClient
        Me.grConClient.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConClient.Name = "grConClient"
        Me.grConClient.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repCheckSelection})
        Me.grConClient.Size = New System.Drawing.Size(595, 393)
        Me.grConClient.TabIndex = 133346
        Me.grConClient.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grViewClient})
        '
        'grViewClient
        '
        Me.grViewClient.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn8, Me.GridColumn9, Me.GridColumn10, Me.GridColumn11, Me.GridColumn18, Me.GridColumn19})
        Me.grViewClient.GridControl = Me.grConClient
        Me.grViewClient.Name = "grViewClient"
        Me.grViewClient.OptionsBehavior.Editable = False
        Me.grViewClient.OptionsView.ShowGroupPanel = False
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn1.AppearanceCell.Options.UseFont = True
        Me.GridColumn1.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn1.AppearanceHeader.Options.UseFont = True
        Me.GridColumn1.Caption = "Code"
        Me.GridColumn1.FieldName = "CCLIENTCODE"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 93
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn2.AppearanceCell.Options.UseFont = True
        Me.GridColumn2.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn2.AppearanceHeader.Options.UseFont = True
        Me.GridColumn2.Caption = "Client Name"
        Me.GridColumn2.FieldName = "CCLIENTNAME"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 151
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn3.AppearanceCell.Options.UseFont = True
        Me.GridColumn3.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn3.AppearanceHeader.Options.UseFont = True
        Me.GridColumn3.Caption = "Both"
        Me.GridColumn3.ColumnEdit = Me.repCheckSelection
        Me.GridColumn3.FieldName = "CBOTH"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        Me.GridColumn3.Width = 49
        '
        'repCheckSelection
        '
        Me.repCheckSelection.AutoHeight = False
        Me.repCheckSelection.Caption = "Check"
        Me.repCheckSelection.Name = "repCheckSelection"
        Me.repCheckSelection.ValueChecked = 1
        Me.repCheckSelection.ValueGrayed = 0
        Me.repCheckSelection.ValueUnchecked = 0
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn4.AppearanceCell.Options.UseFont = True
        Me.GridColumn4.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn4.AppearanceHeader.Options.UseFont = True
        Me.GridColumn4.Caption = "CDSL"
        Me.GridColumn4.ColumnEdit = Me.repCheckSelection
        Me.GridColumn4.FieldName = "CCDSL"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 3
        Me.GridColumn4.Width = 45
        '
        'GridColumn5
        '
        Me.GridColumn5.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn5.AppearanceCell.Options.UseFont = True
        Me.GridColumn5.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn5.AppearanceHeader.Options.UseFont = True
        Me.GridColumn5.Caption = "NSDL"
        Me.GridColumn5.ColumnEdit = Me.repCheckSelection
        Me.GridColumn5.FieldName = "CNSDL"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 4
        Me.GridColumn5.Width = 46
        '
        'GridColumn6
        '
        Me.GridColumn6.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn6.AppearanceCell.Options.UseFont = True
        Me.GridColumn6.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn6.AppearanceHeader.Options.UseFont = True
        Me.GridColumn6.Caption = "ClientNum"
        Me.GridColumn6.FieldName = "NCOMMONCLIENTNUMBER"
        Me.GridColumn6.Name = "GridColumn6"
        '
        'GridColumn7
        '
        Me.GridColumn7.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn7.AppearanceCell.Options.UseFont = True
        Me.GridColumn7.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn7.AppearanceHeader.Options.UseFont = True
        Me.GridColumn7.Caption = "CDSL"
        Me.GridColumn7.FieldName = "CCDSLSIGNSCANNED"
        Me.GridColumn7.Name = "GridColumn7"
        '
        'GridColumn8
        '
        Me.GridColumn8.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn8.AppearanceCell.Options.UseFont = True
        Me.GridColumn8.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn8.AppearanceHeader.Options.UseFont = True
        Me.GridColumn8.Caption = "NSDL"
        Me.GridColumn8.FieldName = "CNSDLSIGNSCANNED"
        Me.GridColumn8.Name = "GridColumn8"
        '
        'GridColumn9
        '
        Me.GridColumn9.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn9.AppearanceCell.Options.UseFont = True
        Me.GridColumn9.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn9.AppearanceHeader.Options.UseFont = True
        Me.GridColumn9.Caption = "Actype"
        Me.GridColumn9.FieldName = "NACCOUNTTYPE"
        Me.GridColumn9.Name = "GridColumn9"
        '
        'GridColumn10
        '
        Me.GridColumn10.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn10.AppearanceCell.Options.UseFont = True
        Me.GridColumn10.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn10.AppearanceHeader.Options.UseFont = True
        Me.GridColumn10.Caption = "LD"
        Me.GridColumn10.ColumnEdit = Me.repCheckSelection
        Me.GridColumn10.FieldName = "CLD"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 5
        Me.GridColumn10.Width = 38
        '
        'GridColumn11
        '
        Me.GridColumn11.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn11.AppearanceCell.Options.UseFont = True
        Me.GridColumn11.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn11.AppearanceHeader.Options.UseFont = True
        Me.GridColumn11.Caption = "LD"
        Me.GridColumn11.FieldName = "CLDSIGNSCANNED"
        Me.GridColumn11.Name = "GridColumn11"
        '
        'GridColumn18
        '
        Me.GridColumn18.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn18.AppearanceCell.Options.UseFont = True
        Me.GridColumn18.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn18.AppearanceHeader.Options.UseFont = True
        Me.GridColumn18.Caption = "LD ClientCode"
        Me.GridColumn18.FieldName = "COWNCODE"
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 6
        Me.GridColumn18.Width = 129
        '
        'GridColumn19
        '
        Me.GridColumn19.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn19.AppearanceCell.Options.UseFont = True
        Me.GridColumn19.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn19.AppearanceHeader.Options.UseFont = True
        Me.GridColumn19.Caption = "BO ID"
        Me.GridColumn19.FieldName = "CCLIENTBOID"
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.Visible = True
        Me.GridColumn19.VisibleIndex = 7
        Me.GridColumn19.Width = 125
        '
        'rdgrptypeofrecord
        '
        Me.rdgrptypeofrecord.Enabled = False
        Me.rdgrptypeofrecord.Location = New System.Drawing.Point(4, 10)
        Me.rdgrptypeofrecord.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.rdgrptypeofrecord.Name = "rdgrptypeofrecord"
        Me.rdgrptypeofrecord.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdgrptypeofrecord.Properties.Appearance.Options.UseFont = True
        Me.rdgrptypeofrecord.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(0.0!, "&Transmitted Records"), New DevExpress.XtraEditors.Controls.RadioGroupItem(1.0!, "N&on-Transmitted Records")})
        Me.rdgrptypeofrecord.Size = New System.Drawing.Size(546, 24)
        Me.rdgrptypeofrecord.StyleController = Me.StyleController1
        Me.rdgrptypeofrecord.TabIndex = 133335
        '
        'grConNSDlAuthSign
        '
        Me.grConNSDlAuthSign.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        GridLevelNode1.RelationName = "Level1"
        Me.grConNSDlAuthSign.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.grConNSDlAuthSign.Location = New System.Drawing.Point(606, 371)
        Me.grConNSDlAuthSign.MainView = Me.grViewNSDlAuthSign
        Me.grConNSDlAuthSign.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConNSDlAuthSign.Name = "grConNSDlAuthSign"
        Me.grConNSDlAuthSign.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemComboBox1, Me.chkScan})
        Me.grConNSDlAuthSign.Size = New System.Drawing.Size(311, 108)
        Me.grConNSDlAuthSign.TabIndex = 133340
        Me.grConNSDlAuthSign.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grViewNSDlAuthSign})
        '
        'grViewNSDlAuthSign
        '
        Me.grViewNSDlAuthSign.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn15, Me.GridColumn16, Me.GridColumn12, Me.GridColumn13, Me.GridColumn14, Me.GridColumn17})
        Me.grViewNSDlAuthSign.GridControl = Me.grConNSDlAuthSign
        Me.grViewNSDlAuthSign.Name = "grViewNSDlAuthSign"
        Me.grViewNSDlAuthSign.OptionsBehavior.Editable = False
        Me.grViewNSDlAuthSign.OptionsView.ShowGroupPanel = False
        '
        'GridColumn15
        '
        Me.GridColumn15.Caption = "Catgory"
        Me.GridColumn15.ColumnEdit = Me.RepositoryItemComboBox1
        Me.GridColumn15.FieldName = "CSIGNCATEGORY"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 0
        Me.GridColumn15.Width = 61
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Location = New System.Drawing.Point(9, 51)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(45, 14)
        Me.LabelControl1.TabIndex = 133354
        Me.LabelControl1.Text = "A/c Type"
        '
        'TextEdit1
        '
        Me.TextEdit1.EditValue = "                               Scanning Option"
        Me.TextEdit1.Location = New System.Drawing.Point(606, 10)
        Me.TextEdit1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TextEdit1.Name = "TextEdit1"
        Me.TextEdit1.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(235, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.TextEdit1.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 8.25!)
        Me.TextEdit1.Properties.Appearance.Options.UseBackColor = True
        Me.TextEdit1.Properties.Appearance.Options.UseFont = True
        Me.TextEdit1.Properties.NullText = "                                    Scanning Option"
        Me.TextEdit1.Size = New System.Drawing.Size(315, 22)
        Me.TextEdit1.TabIndex = 133355
        '
        'btnImportSign
        '
        Me.btnImportSign.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnImportSign.Appearance.Options.UseFont = True
        Me.btnImportSign.Location = New System.Drawing.Point(678, 45)
        Me.btnImportSign.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnImportSign.Name = "btnImportSign"
        Me.btnImportSign.Size = New System.Drawing.Size(71, 36)
        Me.btnImportSign.StyleController = Me.StyleController1
        Me.btnImportSign.TabIndex = 133356
        Me.btnImportSign.Text = "&Import"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmscansignatureNew
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(927, 485)
        Me.Controls.Add(Me.btnImportSign)
        Me.Controls.Add(Me.TextEdit1)
        Me.Controls.Add(Me.LabelControl1)
        Me.Controls.Add(Me.chkScanAuth)
        Me.Controls.Add(Me.pnlscanoptions)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnResetScanner)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.btnRefresh)
        Me.Controls.Add(Me.lblactype)
        Me.Controls.Add(Me.leActype)
        Me.Controls.Add(Me.btnScanSignature)
        Me.Controls.Add(Me.btnSelectScanner)
        Me.Controls.Add(Me.grpclsign)
        Me.Controls.Add(Me.grConClient)
        Me.Controls.Add(Me.rdgrptypeofrecord)
        Me.Controls.Add(Me.grConNSDlAuthSign)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "frmscansignatureNew"
        Me.Text = "Scan Signature"
        CType(Me.chkScan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkScanAuth.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlscanoptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlscanoptions.ResumeLayout(False)
        Me.pnlscanoptions.PerformLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.AxImgMain.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leActype.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpclsign, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpclsign.ResumeLayout(False)
        CType(Me.ImgCl.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConClient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grViewClient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repCheckSelection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rdgrptypeofrecord.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConNSDlAuthSign, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grViewNSDlAuthSign, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents GridColumn16 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn14 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn17 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents chkScan As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents ImageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents StyleController1 As DevExpress.XtraEditors.StyleController
    Friend WithEvents GridColumn12 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents chkScanAuth As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents pnlscanoptions As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblscanoptions As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnResetScanner As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents btnRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents lblactype As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leActype As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents btnScanSignature As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnSelectScanner As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents RepositoryItemComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemComboBox
    Friend WithEvents grpclsign As DevExpress.XtraEditors.GroupControl
    Friend WithEvents grConClient As DevExpress.XtraGrid.GridControl
    Friend WithEvents grViewClient As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repCheckSelection As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents rdgrptypeofrecord As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents grConNSDlAuthSign As DevExpress.XtraGrid.GridControl
    Friend WithEvents grViewNSDlAuthSign As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn15 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents AxImgMain As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents ImgCl As DevExpress.XtraEditors.PictureEdit
    Friend WithEvents TextEdit1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents btnImportSign As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GridColumn18 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn19 As DevExpress.XtraGrid.Columns.GridColumn
End Class
