Partial Class frmScanSignature
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Try
            Me.components = New System.ComponentModel.Container()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmScanSignature))
            Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
            Me.AxImgScan = New AxScanLibCtl.AxImgScan()
            Me.grpclsign = New DevExpress.XtraEditors.GroupControl()
            Me.ImgCl = New AxImgeditLibCtl.AxImgEdit()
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
            Me.grConNSDlAuthSign = New DevExpress.XtraGrid.GridControl()
            Me.grViewNSDlAuthSign = New DevExpress.XtraGrid.Views.Grid.GridView()
            Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.RepositoryItemComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
            Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
            Me.btnRefresh = New DevExpress.XtraEditors.SimpleButton()
            Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
            Me.StyleController1 = New DevExpress.XtraEditors.StyleController(Me.components)
            Me.btnResetScanner = New DevExpress.XtraEditors.SimpleButton()
            Me.btnSelectScanner = New DevExpress.XtraEditors.SimpleButton()
            Me.btnScanSignature = New DevExpress.XtraEditors.SimpleButton()
            Me.btnExit = New DevExpress.XtraEditors.SimpleButton()
            Me.pnlscanoptions = New DevExpress.XtraEditors.PanelControl()
            Me.lblscanoptions = New DevExpress.XtraEditors.LabelControl()
            Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
            Me.AxImgMain = New AxImgeditLibCtl.AxImgEdit()
            Me.leActype = New DevExpress.XtraEditors.LookUpEdit()
            Me.lblactype = New DevExpress.XtraEditors.LabelControl()
            Me.rdgrptypeofrecord = New DevExpress.XtraEditors.RadioGroup()
            Me.chkScanAuth = New DevExpress.XtraEditors.CheckEdit()
            Me.chkScan = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
            CType(Me.AxImgScan, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.grpclsign, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.grpclsign.SuspendLayout()
            CType(Me.ImgCl, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.grConClient, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.grViewClient, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.repCheckSelection, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.grConNSDlAuthSign, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.grViewNSDlAuthSign, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.pnlscanoptions, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.pnlscanoptions.SuspendLayout()
            CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.GroupControl1.SuspendLayout()
            CType(Me.AxImgMain, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.leActype.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.rdgrptypeofrecord.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.chkScanAuth.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.chkScan, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'AxImgScan
            '
            Me.AxImgScan.Enabled = True
            Me.AxImgScan.Location = New System.Drawing.Point(171, 71)
            Me.AxImgScan.Name = "AxImgScan"
            Me.AxImgScan.OcxState = CType(resources.GetObject("AxImgScan.OcxState"), System.Windows.Forms.AxHost.State)
            Me.AxImgScan.Size = New System.Drawing.Size(27, 24)
            Me.AxImgScan.TabIndex = 133333
            '
            'grpclsign
            '
            Me.grpclsign.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.grpclsign.Appearance.Options.UseFont = True
            Me.grpclsign.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
            Me.grpclsign.AppearanceCaption.Options.UseFont = True
            Me.grpclsign.AppearanceCaption.Options.UseTextOptions = True
            Me.grpclsign.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
            Me.grpclsign.Controls.Add(Me.ImgCl)
            Me.grpclsign.Location = New System.Drawing.Point(391, 263)
            Me.grpclsign.Name = "grpclsign"
            Me.grpclsign.Size = New System.Drawing.Size(330, 143)
            Me.grpclsign.TabIndex = 23333
            Me.grpclsign.Text = "SIGNATURE CLIENT"
            '
            'ImgCl
            '
            Me.ImgCl.Location = New System.Drawing.Point(5, 29)
            Me.ImgCl.Name = "ImgCl"
            Me.ImgCl.OcxState = CType(resources.GetObject("ImgCl.OcxState"), System.Windows.Forms.AxHost.State)
            Me.ImgCl.Size = New System.Drawing.Size(320, 109)
            Me.ImgCl.TabIndex = 0
            '
            'grConClient
            '
            Me.grConClient.Location = New System.Drawing.Point(9, 96)
            Me.grConClient.MainView = Me.grViewClient
            Me.grConClient.Name = "grConClient"
            Me.grConClient.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repCheckSelection})
            Me.grConClient.Size = New System.Drawing.Size(374, 470)
            Me.grConClient.TabIndex = 333
            Me.grConClient.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grViewClient})
            '
            'grViewClient
            '
            Me.grViewClient.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn8, Me.GridColumn9, Me.GridColumn10, Me.GridColumn11})
            Me.grViewClient.GridControl = Me.grConClient
            Me.grViewClient.Name = "grViewClient"
            Me.grViewClient.OptionsBehavior.Editable = False
            Me.grViewClient.OptionsView.ShowGroupPanel = False
            '
            'GridColumn1
            '
            Me.GridColumn1.Caption = "Client ID"
            Me.GridColumn1.FieldName = "CLIENTID"
            Me.GridColumn1.Name = "GridColumn1"
            Me.GridColumn1.OptionsColumn.AllowEdit = False
            Me.GridColumn1.Visible = True
            Me.GridColumn1.VisibleIndex = 0
            Me.GridColumn1.Width = 74
            '
            'GridColumn2
            '
            Me.GridColumn2.Caption = "Description"
            Me.GridColumn2.FieldName = "DESCRIPTION"
            Me.GridColumn2.Name = "GridColumn2"
            Me.GridColumn2.OptionsColumn.AllowEdit = False
            Me.GridColumn2.Visible = True
            Me.GridColumn2.VisibleIndex = 1
            Me.GridColumn2.Width = 106
            '
            'GridColumn3
            '
            Me.GridColumn3.Caption = "SEL"
            Me.GridColumn3.ColumnEdit = Me.repCheckSelection
            Me.GridColumn3.FieldName = "SEL"
            Me.GridColumn3.Name = "GridColumn3"
            Me.GridColumn3.Visible = True
            Me.GridColumn3.VisibleIndex = 2
            Me.GridColumn3.Width = 37
            '
            'repCheckSelection
            '
            Me.repCheckSelection.AutoHeight = False
            Me.repCheckSelection.Caption = "SEL"
            Me.repCheckSelection.Name = "repCheckSelection"
            Me.repCheckSelection.ValueChecked = 1
            Me.repCheckSelection.ValueGrayed = 0
            Me.repCheckSelection.ValueUnchecked = 0
            '
            'GridColumn4
            '
            Me.GridColumn4.Caption = "ADD"
            Me.GridColumn4.ColumnEdit = Me.repCheckSelection
            Me.GridColumn4.FieldName = "INSERTALLOWED"
            Me.GridColumn4.Name = "GridColumn4"
            Me.GridColumn4.Visible = True
            Me.GridColumn4.VisibleIndex = 3
            Me.GridColumn4.Width = 40
            '
            'GridColumn5
            '
            Me.GridColumn5.Caption = "EDIT"
            Me.GridColumn5.ColumnEdit = Me.repCheckSelection
            Me.GridColumn5.FieldName = "UPDATEALLOWED"
            Me.GridColumn5.Name = "GridColumn5"
            Me.GridColumn5.Visible = True
            Me.GridColumn5.VisibleIndex = 4
            Me.GridColumn5.Width = 49
            '
            'GridColumn6
            '
            Me.GridColumn6.Caption = "Client Name"
            Me.GridColumn6.FieldName = "CLIENTNAME"
            Me.GridColumn6.Name = "GridColumn6"
            '
            'GridColumn7
            '
            Me.GridColumn7.Caption = "ADD"
            Me.GridColumn7.FieldName = "INSERTALLOWED"
            Me.GridColumn7.Name = "GridColumn7"
            '
            'GridColumn8
            '
            Me.GridColumn8.Caption = "EDIT"
            Me.GridColumn8.FieldName = "UPDATEALLOWED"
            Me.GridColumn8.Name = "GridColumn8"
            '
            'GridColumn9
            '
            Me.GridColumn9.Caption = "TYPE"
            Me.GridColumn9.FieldName = "MINORLOVALUEID"
            Me.GridColumn9.Name = "GridColumn9"
            '
            'GridColumn10
            '
            Me.GridColumn10.Caption = "SIGN"
            Me.GridColumn10.ColumnEdit = Me.repCheckSelection
            Me.GridColumn10.FieldName = "SCANSIGN"
            Me.GridColumn10.Name = "GridColumn10"
            Me.GridColumn10.Visible = True
            Me.GridColumn10.VisibleIndex = 5
            '
            'GridColumn11
            '
            Me.GridColumn11.Caption = "SIGN"
            Me.GridColumn11.FieldName = "SCANSIGN"
            Me.GridColumn11.Name = "GridColumn11"
            '
            'grConNSDlAuthSign
            '
            GridLevelNode1.RelationName = "Level1"
            Me.grConNSDlAuthSign.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
            Me.grConNSDlAuthSign.Location = New System.Drawing.Point(391, 437)
            Me.grConNSDlAuthSign.MainView = Me.grViewNSDlAuthSign
            Me.grConNSDlAuthSign.Name = "grConNSDlAuthSign"
            Me.grConNSDlAuthSign.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemComboBox1, Me.chkScan})
            Me.grConNSDlAuthSign.Size = New System.Drawing.Size(330, 127)
            Me.grConNSDlAuthSign.TabIndex = 4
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
            Me.GridColumn15.Caption = "autho"
            Me.GridColumn15.ColumnEdit = Me.RepositoryItemComboBox1
            Me.GridColumn15.FieldName = "AUTHORIZEDSIGNATORY"
            Me.GridColumn15.Name = "GridColumn15"
            Me.GridColumn15.Visible = True
            Me.GridColumn15.VisibleIndex = 0
            Me.GridColumn15.Width = 61
            '
            'RepositoryItemComboBox1
            '
            Me.RepositoryItemComboBox1.AutoHeight = False
            Me.RepositoryItemComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
            Me.RepositoryItemComboBox1.Items.AddRange(New Object() {"N", "C", "Y"})
            Me.RepositoryItemComboBox1.Name = "RepositoryItemComboBox1"
            '
            'GridColumn16
            '
            Me.GridColumn16.Caption = "Type"
            Me.GridColumn16.FieldName = "AUTHSIGNLINENO"
            Me.GridColumn16.Name = "GridColumn16"
            Me.GridColumn16.Visible = True
            Me.GridColumn16.VisibleIndex = 1
            Me.GridColumn16.Width = 32
            '
            'GridColumn12
            '
            Me.GridColumn12.Caption = "name"
            Me.GridColumn12.FieldName = "NAME"
            Me.GridColumn12.Name = "GridColumn12"
            Me.GridColumn12.Visible = True
            Me.GridColumn12.VisibleIndex = 2
            Me.GridColumn12.Width = 116
            '
            'GridColumn13
            '
            Me.GridColumn13.Caption = "designation"
            Me.GridColumn13.FieldName = "DESIGNATION"
            Me.GridColumn13.Name = "GridColumn13"
            Me.GridColumn13.OptionsColumn.AllowEdit = False
            Me.GridColumn13.Visible = True
            Me.GridColumn13.VisibleIndex = 3
            Me.GridColumn13.Width = 60
            '
            'GridColumn14
            '
            Me.GridColumn14.Caption = "remarks"
            Me.GridColumn14.FieldName = "REMARKS"
            Me.GridColumn14.Name = "GridColumn14"
            '
            'GridColumn17
            '
            Me.GridColumn17.Caption = "SIGN"
            Me.GridColumn17.ColumnEdit = Me.chkScan
            Me.GridColumn17.FieldName = "SCANSIGN"
            Me.GridColumn17.Name = "GridColumn17"
            Me.GridColumn17.Visible = True
            Me.GridColumn17.VisibleIndex = 4
            Me.GridColumn17.Width = 43
            '
            'btnRefresh
            '
            Me.btnRefresh.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.btnRefresh.Appearance.Options.UseFont = True
            Me.btnRefresh.Image = Global.WindowsApplication1.My.Resources.Resources.LD_REFRESH
            Me.btnRefresh.ImageIndex = 0
            Me.btnRefresh.ImageList = Me.ImageCollection1
            Me.btnRefresh.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleLeft
            Me.btnRefresh.Location = New System.Drawing.Point(231, 38)
            Me.btnRefresh.Name = "btnRefresh"
            Me.btnRefresh.Size = New System.Drawing.Size(67, 55)
            Me.btnRefresh.StyleController = Me.StyleController1
            Me.btnRefresh.TabIndex = 2
            Me.btnRefresh.Text = " "
            Me.btnRefresh.ToolTip = "Refresh"
            '
            'ImageCollection1
            '
            Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
            Me.ImageCollection1.Images.SetKeyName(0, "LD_REFRESH.jpg")
            Me.ImageCollection1.Images.SetKeyName(1, "LD_ACTION.ico")
            Me.ImageCollection1.Images.SetKeyName(2, "DOWN_ARROW.jpg")
            Me.ImageCollection1.Images.SetKeyName(3, "LD_EXIT.jpg")
            '
            'StyleController1
            '
            Me.StyleController1.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.StyleController1.Appearance.Options.UseFont = True
            Me.StyleController1.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!)
            Me.StyleController1.AppearanceDisabled.Options.UseFont = True
            Me.StyleController1.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!)
            Me.StyleController1.AppearanceDropDown.Options.UseFont = True
            Me.StyleController1.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
            Me.StyleController1.AppearanceDropDownHeader.Options.UseFont = True
            Me.StyleController1.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!)
            Me.StyleController1.AppearanceFocused.Options.UseFont = True
            Me.StyleController1.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!)
            Me.StyleController1.AppearanceReadOnly.Options.UseFont = True
            '
            'btnResetScanner
            '
            Me.btnResetScanner.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
            Me.btnResetScanner.Appearance.Options.UseFont = True
            Me.btnResetScanner.Location = New System.Drawing.Point(620, 60)
            Me.btnResetScanner.Name = "btnResetScanner"
            Me.btnResetScanner.Size = New System.Drawing.Size(101, 33)
            Me.btnResetScanner.StyleController = Me.StyleController1
            Me.btnResetScanner.TabIndex = 6
            Me.btnResetScanner.Text = "Reset Scanner"
            '
            'btnSelectScanner
            '
            Me.btnSelectScanner.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
            Me.btnSelectScanner.Appearance.Options.UseFont = True
            Me.btnSelectScanner.Location = New System.Drawing.Point(510, 60)
            Me.btnSelectScanner.Name = "btnSelectScanner"
            Me.btnSelectScanner.Size = New System.Drawing.Size(104, 33)
            Me.btnSelectScanner.StyleController = Me.StyleController1
            Me.btnSelectScanner.TabIndex = 3
            Me.btnSelectScanner.Text = "Select Scanner"
            '
            'btnScanSignature
            '
            Me.btnScanSignature.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.btnScanSignature.Appearance.Options.UseFont = True
            Me.btnScanSignature.Location = New System.Drawing.Point(390, 60)
            Me.btnScanSignature.Name = "btnScanSignature"
            Me.btnScanSignature.Size = New System.Drawing.Size(114, 33)
            Me.btnScanSignature.StyleController = Me.StyleController1
            Me.btnScanSignature.TabIndex = 4
            Me.btnScanSignature.Text = "Scan Signature"
            '
            'btnExit
            '
            Me.btnExit.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
            Me.btnExit.Appearance.Options.UseFont = True
            Me.btnExit.Image = Global.WindowsApplication1.My.Resources.Resources.LD_EXIT
            Me.btnExit.ImageIndex = 2
            Me.btnExit.ImageList = Me.ImageCollection1
            Me.btnExit.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleLeft
            Me.btnExit.Location = New System.Drawing.Point(304, 38)
            Me.btnExit.Name = "btnExit"
            Me.btnExit.Size = New System.Drawing.Size(56, 55)
            Me.btnExit.StyleController = Me.StyleController1
            Me.btnExit.TabIndex = 5
            Me.btnExit.Text = " "
            Me.btnExit.ToolTip = "Exit"
            '
            'pnlscanoptions
            '
            Me.pnlscanoptions.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
            Me.pnlscanoptions.Controls.Add(Me.lblscanoptions)
            Me.pnlscanoptions.Location = New System.Drawing.Point(389, 36)
            Me.pnlscanoptions.Name = "pnlscanoptions"
            Me.pnlscanoptions.Size = New System.Drawing.Size(332, 22)
            Me.pnlscanoptions.TabIndex = 35
            '
            'lblscanoptions
            '
            Me.lblscanoptions.Location = New System.Drawing.Point(95, 0)
            Me.lblscanoptions.Name = "lblscanoptions"
            Me.lblscanoptions.Size = New System.Drawing.Size(117, 18)
            Me.lblscanoptions.StyleController = Me.StyleController1
            Me.lblscanoptions.TabIndex = 33
            Me.lblscanoptions.Text = "SCAN OPTIONS"
            '
            'GroupControl1
            '
            Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.GroupControl1.AppearanceCaption.Options.UseFont = True
            Me.GroupControl1.AppearanceCaption.Options.UseTextOptions = True
            Me.GroupControl1.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
            Me.GroupControl1.Controls.Add(Me.AxImgMain)
            Me.GroupControl1.Location = New System.Drawing.Point(391, 96)
            Me.GroupControl1.Name = "GroupControl1"
            Me.GroupControl1.Size = New System.Drawing.Size(330, 163)
            Me.GroupControl1.TabIndex = 36
            Me.GroupControl1.Text = "SIGNATURE"
            '
            'AxImgMain
            '
            Me.AxImgMain.Location = New System.Drawing.Point(5, 27)
            Me.AxImgMain.Name = "AxImgMain"
            Me.AxImgMain.OcxState = CType(resources.GetObject("AxImgMain.OcxState"), System.Windows.Forms.AxHost.State)
            Me.AxImgMain.Size = New System.Drawing.Size(320, 132)
            Me.AxImgMain.TabIndex = 1
            '
            'leActype
            '
            Me.leActype.Location = New System.Drawing.Point(67, 41)
            Me.leActype.Name = "leActype"
            Me.leActype.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
            Me.leActype.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("MINORLOVALUE", "Account Type"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("MINORLOVALUEID", "TYPE")})
            Me.leActype.Properties.DisplayMember = "MINORLOVALUE"
            Me.leActype.Properties.NullText = ""
            Me.leActype.Properties.ValueMember = "MINORLOVALUEID"
            Me.leActype.Size = New System.Drawing.Size(145, 22)
            Me.leActype.TabIndex = 1
            '
            'lblactype
            '
            Me.lblactype.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.lblactype.Location = New System.Drawing.Point(4, 42)
            Me.lblactype.Name = "lblactype"
            Me.lblactype.Size = New System.Drawing.Size(59, 18)
            Me.lblactype.TabIndex = 38
            Me.lblactype.Text = "Acc Type"
            '
            'rdgrptypeofrecord
            '
            Me.rdgrptypeofrecord.Enabled = False
            Me.rdgrptypeofrecord.Location = New System.Drawing.Point(5, 4)
            Me.rdgrptypeofrecord.Name = "rdgrptypeofrecord"
            Me.rdgrptypeofrecord.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(0.0!, "Individual"), New DevExpress.XtraEditors.Controls.RadioGroupItem(1.0!, "Non Individual")})
            Me.rdgrptypeofrecord.Size = New System.Drawing.Size(389, 29)
            Me.rdgrptypeofrecord.StyleController = Me.StyleController1
            Me.rdgrptypeofrecord.TabIndex = 0
            '
            'chkScanAuth
            '
            Me.chkScanAuth.Location = New System.Drawing.Point(389, 412)
            Me.chkScanAuth.Name = "chkScanAuth"
            Me.chkScanAuth.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.chkScanAuth.Properties.Appearance.Options.UseFont = True
            Me.chkScanAuth.Properties.Caption = "Scan Y-Auth/Designated"
            Me.chkScanAuth.Size = New System.Drawing.Size(239, 22)
            Me.chkScanAuth.TabIndex = 133334
            '
            'chkScan
            '
            Me.chkScan.AutoHeight = False
            Me.chkScan.Caption = "SEL"
            Me.chkScan.Name = "chkScan"
            Me.chkScan.ValueChecked = 1
            Me.chkScan.ValueGrayed = 0
            Me.chkScan.ValueUnchecked = 0
            '
            'frmScanSignature
            '
            Me.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.Appearance.Options.UseFont = True
            Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 18.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(733, 570)
            Me.Controls.Add(Me.chkScanAuth)
            Me.Controls.Add(Me.rdgrptypeofrecord)
            Me.Controls.Add(Me.lblactype)
            Me.Controls.Add(Me.leActype)
            Me.Controls.Add(Me.GroupControl1)
            Me.Controls.Add(Me.pnlscanoptions)
            Me.Controls.Add(Me.btnExit)
            Me.Controls.Add(Me.btnScanSignature)
            Me.Controls.Add(Me.btnSelectScanner)
            Me.Controls.Add(Me.btnResetScanner)
            Me.Controls.Add(Me.btnRefresh)
            Me.Controls.Add(Me.grConNSDlAuthSign)
            Me.Controls.Add(Me.grConClient)
            Me.Controls.Add(Me.grpclsign)
            Me.Controls.Add(Me.AxImgScan)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
            Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
            Me.KeyPreview = True
            Me.Name = "frmScanSignature"
            Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
            Me.Text = "Scan Open Signature"
            CType(Me.AxImgScan, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.grpclsign, System.ComponentModel.ISupportInitialize).EndInit()
            Me.grpclsign.ResumeLayout(False)
            CType(Me.ImgCl, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.grConClient, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.grViewClient, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.repCheckSelection, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.grConNSDlAuthSign, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.grViewNSDlAuthSign, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.pnlscanoptions, System.ComponentModel.ISupportInitialize).EndInit()
            Me.pnlscanoptions.ResumeLayout(False)
            Me.pnlscanoptions.PerformLayout()
            CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
            Me.GroupControl1.ResumeLayout(False)
            CType(Me.AxImgMain, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.leActype.Properties, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.rdgrptypeofrecord.Properties, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.chkScanAuth.Properties, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.chkScan, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        Catch ex As Exception
            ErrorMessageHandle(ex, Me)
        End Try
    End Sub

End Class
