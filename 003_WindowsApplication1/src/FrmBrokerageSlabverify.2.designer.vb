<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmBrokerageSlabverify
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Dim GridLevelNode2 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmBrokerageSlabverify))
        Me.lblRecordsVerified = New DevExpress.XtraEditors.LabelControl()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.lblTotalRecordstoVerify = New DevExpress.XtraEditors.LabelControl()
        Me.lblText1 = New DevExpress.XtraEditors.LabelControl()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.lblText2 = New DevExpress.XtraEditors.LabelControl()
        Me.nchkVerifyAllRecords = New DevExpress.XtraEditors.CheckEdit()
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.imgVeriyClientDetails = New DevExpress.Utils.ImageCollection(Me.components)
        Me.cmdExcel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.lblbroktype = New DevExpress.XtraEditors.LabelControl()
        Me.lecytevo = New DevExpress.XtraEditors.LookUpEdit()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.grConVerifyBrokerage = New DevExpress.XtraGrid.GridControl()
        Me.grVwVerifyBrokerage = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CBROKECODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CBROKNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NVERIFY = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepVerify = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCLCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Cfirmnumber = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NREJECT = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepReject = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.ReMemoExEdit = New DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nchkVerifyAllRecords.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgVeriyClientDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lecytevo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.grConVerifyBrokerage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwVerifyBrokerage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepVerify, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepReject, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReMemoExEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblRecordsVerified
        '
        Me.lblRecordsVerified.Appearance.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblRecordsVerified.Appearance.Options.UseForeColor = True
        Me.lblRecordsVerified.Appearance.Options.UseTextOptions = True
        Me.lblRecordsVerified.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblRecordsVerified.Location = New System.Drawing.Point(725, 22)
        Me.lblRecordsVerified.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblRecordsVerified.Name = "lblRecordsVerified"
        Me.lblRecordsVerified.Size = New System.Drawing.Size(35, 16)
        Me.lblRecordsVerified.StyleController = Me.stccLabelController
        Me.lblRecordsVerified.TabIndex = 275
        Me.lblRecordsVerified.Text = "xxxxx"
        Me.lblRecordsVerified.Visible = False
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDown.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'lblTotalRecordstoVerify
        '
        Me.lblTotalRecordstoVerify.Appearance.ForeColor = System.Drawing.Color.MidnightBlue
        Me.lblTotalRecordstoVerify.Appearance.Options.UseForeColor = True
        Me.lblTotalRecordstoVerify.Appearance.Options.UseTextOptions = True
        Me.lblTotalRecordstoVerify.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblTotalRecordstoVerify.Location = New System.Drawing.Point(544, 22)
        Me.lblTotalRecordstoVerify.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblTotalRecordstoVerify.Name = "lblTotalRecordstoVerify"
        Me.lblTotalRecordstoVerify.Size = New System.Drawing.Size(35, 16)
        Me.lblTotalRecordstoVerify.StyleController = Me.stccLabelController
        Me.lblTotalRecordstoVerify.TabIndex = 274
        Me.lblTotalRecordstoVerify.Text = "xxxxx"
        Me.lblTotalRecordstoVerify.Visible = False
        '
        'lblText1
        '
        Me.lblText1.Location = New System.Drawing.Point(444, 22)
        Me.lblText1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblText1.Name = "lblText1"
        Me.lblText1.Size = New System.Drawing.Size(94, 16)
        Me.lblText1.StyleController = Me.stccLabelController
        Me.lblText1.TabIndex = 273
        Me.lblText1.Text = "Total Records  :"
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'lblText2
        '
        Me.lblText2.Location = New System.Drawing.Point(598, 22)
        Me.lblText2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblText2.Name = "lblText2"
        Me.lblText2.Size = New System.Drawing.Size(106, 16)
        Me.lblText2.StyleController = Me.stccLabelController
        Me.lblText2.TabIndex = 272
        Me.lblText2.Text = "Records Verified :"
        '
        'nchkVerifyAllRecords
        '
        Me.nchkVerifyAllRecords.Location = New System.Drawing.Point(300, 21)
        Me.nchkVerifyAllRecords.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.nchkVerifyAllRecords.Name = "nchkVerifyAllRecords"
        Me.nchkVerifyAllRecords.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.nchkVerifyAllRecords.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nchkVerifyAllRecords.Properties.Appearance.Options.UseBackColor = True
        Me.nchkVerifyAllRecords.Properties.Appearance.Options.UseFont = True
        Me.nchkVerifyAllRecords.Properties.Caption = "Verify All Records"
        Me.nchkVerifyAllRecords.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.nchkVerifyAllRecords.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.nchkVerifyAllRecords.Size = New System.Drawing.Size(138, 20)
        Me.nchkVerifyAllRecords.StyleController = Me.stccLabelController
        Me.nchkVerifyAllRecords.TabIndex = 7
        Me.nchkVerifyAllRecords.TabStop = False
        Me.nchkVerifyAllRecords.Tag = ""
        '
        'cmdExit
        '
        Me.cmdExit.ImageOptions.Image = CType(resources.GetObject("cmdExit.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdExit.ImageOptions.ImageIndex = 4
        Me.cmdExit.ImageOptions.ImageList = Me.imgVeriyClientDetails
        Me.cmdExit.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.cmdExit.Location = New System.Drawing.Point(122, 9)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(37, 38)
        Me.cmdExit.TabIndex = 6
        Me.cmdExit.ToolTip = "Exit (Ctrl+X)"
        '
        'imgVeriyClientDetails
        '
        Me.imgVeriyClientDetails.ImageSize = New System.Drawing.Size(24, 24)
        Me.imgVeriyClientDetails.ImageStream = CType(resources.GetObject("imgVeriyClientDetails.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgVeriyClientDetails.Images.SetKeyName(0, "LD_REFRESH.png")
        Me.imgVeriyClientDetails.Images.SetKeyName(1, "LD_SAVE.png")
        Me.imgVeriyClientDetails.Images.SetKeyName(2, "LD_SEARCH.png")
        Me.imgVeriyClientDetails.Images.SetKeyName(3, "LD_EXCEL.png")
        Me.imgVeriyClientDetails.Images.SetKeyName(4, "NEW EXIT 24-1.png")
        '
        'cmdExcel
        '
        Me.cmdExcel.ImageOptions.Image = CType(resources.GetObject("cmdExcel.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdExcel.ImageOptions.ImageIndex = 3
        Me.cmdExcel.ImageOptions.ImageList = Me.imgVeriyClientDetails
        Me.cmdExcel.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.cmdExcel.Location = New System.Drawing.Point(83, 9)
        Me.cmdExcel.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(37, 38)
        Me.cmdExcel.TabIndex = 5
        Me.cmdExcel.ToolTip = "Excel (Ctrl+C)"
        '
        'cmdSave
        '
        Me.cmdSave.ImageOptions.Image = CType(resources.GetObject("cmdSave.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdSave.ImageOptions.ImageIndex = 1
        Me.cmdSave.ImageOptions.ImageList = Me.imgVeriyClientDetails
        Me.cmdSave.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.cmdSave.Location = New System.Drawing.Point(40, 9)
        Me.cmdSave.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(37, 38)
        Me.cmdSave.TabIndex = 4
        Me.cmdSave.ToolTip = "Save (Ctrl+S)"
        '
        'cmdRefresh
        '
        Me.cmdRefresh.ImageOptions.Image = CType(resources.GetObject("cmdRefresh.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdRefresh.ImageOptions.ImageIndex = 0
        Me.cmdRefresh.ImageOptions.ImageList = Me.imgVeriyClientDetails
        Me.cmdRefresh.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleRight
        Me.cmdRefresh.Location = New System.Drawing.Point(5, 9)
        Me.cmdRefresh.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(37, 38)
        Me.cmdRefresh.TabIndex = 3
        Me.cmdRefresh.ToolTip = "Refresh (Ctrl+R)"
        '
        'DxValidationProvider
        '
        Me.DxValidationProvider.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Manual
        '
        'lblbroktype
        '
        Me.lblbroktype.Location = New System.Drawing.Point(12, 22)
        Me.lblbroktype.Name = "lblbroktype"
        Me.lblbroktype.Size = New System.Drawing.Size(94, 16)
        Me.lblbroktype.StyleController = Me.stccTextController
        Me.lblbroktype.TabIndex = 291
        Me.lblbroktype.Text = "Brokerage  Type"
        '
        'lecytevo
        '
        Me.lecytevo.EnterMoveNextControl = True
        Me.lecytevo.Location = New System.Drawing.Point(112, 19)
        Me.lecytevo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lecytevo.Name = "lecytevo"
        Me.lecytevo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lecytevo.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.lecytevo.Properties.NullText = " "
        Me.lecytevo.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.lecytevo.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.lecytevo.Size = New System.Drawing.Size(182, 22)
        Me.lecytevo.StyleController = Me.stccTextController
        Me.lecytevo.TabIndex = 2
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.PanelControl2)
        Me.PanelControl1.Controls.Add(Me.lecytevo)
        Me.PanelControl1.Controls.Add(Me.lblbroktype)
        Me.PanelControl1.Controls.Add(Me.lblRecordsVerified)
        Me.PanelControl1.Controls.Add(Me.lblTotalRecordstoVerify)
        Me.PanelControl1.Controls.Add(Me.lblText1)
        Me.PanelControl1.Controls.Add(Me.nchkVerifyAllRecords)
        Me.PanelControl1.Controls.Add(Me.lblText2)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(954, 58)
        Me.PanelControl1.TabIndex = 292
        '
        'grConVerifyBrokerage
        '
        Me.grConVerifyBrokerage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConVerifyBrokerage.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        GridLevelNode1.RelationName = "Level1"
        GridLevelNode2.RelationName = "Level2"
        Me.grConVerifyBrokerage.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1, GridLevelNode2})
        Me.grConVerifyBrokerage.Location = New System.Drawing.Point(0, 58)
        Me.grConVerifyBrokerage.MainView = Me.grVwVerifyBrokerage
        Me.grConVerifyBrokerage.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConVerifyBrokerage.Name = "grConVerifyBrokerage"
        Me.grConVerifyBrokerage.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepVerify, Me.RepReject, Me.ReMemoExEdit})
        Me.grConVerifyBrokerage.Size = New System.Drawing.Size(954, 381)
        Me.grConVerifyBrokerage.TabIndex = 293
        Me.grConVerifyBrokerage.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwVerifyBrokerage, Me.GridView2})
        '
        'grVwVerifyBrokerage
        '
        Me.grVwVerifyBrokerage.ColumnPanelRowHeight = 30
        Me.grVwVerifyBrokerage.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CBROKECODE, Me.CBROKNAME, Me.NVERIFY, Me.GridColumn1, Me.CCLCODE, Me.Cfirmnumber, Me.NREJECT})
        Me.grVwVerifyBrokerage.GridControl = Me.grConVerifyBrokerage
        Me.grVwVerifyBrokerage.Name = "grVwVerifyBrokerage"
        Me.grVwVerifyBrokerage.OptionsBehavior.AllowIncrementalSearch = True
        Me.grVwVerifyBrokerage.OptionsDetail.AutoZoomDetail = True
        Me.grVwVerifyBrokerage.OptionsMenu.EnableColumnMenu = False
        Me.grVwVerifyBrokerage.OptionsPrint.AutoWidth = False
        Me.grVwVerifyBrokerage.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grVwVerifyBrokerage.OptionsView.ShowGroupPanel = False
        '
        'CBROKECODE
        '
        Me.CBROKECODE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.CBROKECODE.AppearanceCell.Options.UseFont = True
        Me.CBROKECODE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CBROKECODE.AppearanceHeader.Options.UseFont = True
        Me.CBROKECODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CBROKECODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CBROKECODE.Caption = "Code"
        Me.CBROKECODE.FieldName = "CBROKCODE"
        Me.CBROKECODE.Name = "CBROKECODE"
        Me.CBROKECODE.OptionsColumn.AllowEdit = False
        Me.CBROKECODE.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.CBROKECODE.OptionsColumn.FixedWidth = True
        Me.CBROKECODE.Visible = True
        Me.CBROKECODE.VisibleIndex = 0
        Me.CBROKECODE.Width = 100
        '
        'CBROKNAME
        '
        Me.CBROKNAME.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.CBROKNAME.AppearanceCell.Options.UseFont = True
        Me.CBROKNAME.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CBROKNAME.AppearanceHeader.Options.UseFont = True
        Me.CBROKNAME.AppearanceHeader.Options.UseTextOptions = True
        Me.CBROKNAME.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CBROKNAME.Caption = "Brokerage  Name"
        Me.CBROKNAME.FieldName = "CBROKNAME"
        Me.CBROKNAME.Name = "CBROKNAME"
        Me.CBROKNAME.OptionsColumn.AllowEdit = False
        Me.CBROKNAME.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.CBROKNAME.OptionsColumn.FixedWidth = True
        Me.CBROKNAME.Visible = True
        Me.CBROKNAME.VisibleIndex = 1
        Me.CBROKNAME.Width = 150
        '
        'NVERIFY
        '
        Me.NVERIFY.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.NVERIFY.AppearanceCell.Options.UseFont = True
        Me.NVERIFY.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.NVERIFY.AppearanceHeader.Options.UseFont = True
        Me.NVERIFY.AppearanceHeader.Options.UseTextOptions = True
        Me.NVERIFY.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.NVERIFY.Caption = "Verify"
        Me.NVERIFY.ColumnEdit = Me.RepVerify
        Me.NVERIFY.FieldName = "NVERIFY"
        Me.NVERIFY.Name = "NVERIFY"
        Me.NVERIFY.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.NVERIFY.OptionsColumn.FixedWidth = True
        Me.NVERIFY.Visible = True
        Me.NVERIFY.VisibleIndex = 3
        Me.NVERIFY.Width = 70
        '
        'RepVerify
        '
        Me.RepVerify.AutoHeight = False
        Me.RepVerify.Caption = "Check"
        Me.RepVerify.Name = "RepVerify"
        Me.RepVerify.ValueChecked = New Decimal(New Integer() {1, 0, 0, 0})
        Me.RepVerify.ValueGrayed = New Decimal(New Integer() {0, 0, 0, 0})
        Me.RepVerify.ValueUnchecked = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "GridColumn1"
        Me.GridColumn1.FieldName = "CSTATUS"
        Me.GridColumn1.Name = "GridColumn1"
        '
        'CCLCODE
        '
        Me.CCLCODE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.CCLCODE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CCLCODE.Caption = "Client Code"
        Me.CCLCODE.FieldName = "CCLCODE"
        Me.CCLCODE.Name = "CCLCODE"
        '
        'Cfirmnumber
        '
        Me.Cfirmnumber.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.Cfirmnumber.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cfirmnumber.AppearanceHeader.Options.UseFont = True
        Me.Cfirmnumber.AppearanceHeader.Options.UseTextOptions = True
        Me.Cfirmnumber.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Cfirmnumber.Caption = "Firm Number"
        Me.Cfirmnumber.FieldName = "CFIRMNUMBER"
        Me.Cfirmnumber.Name = "Cfirmnumber"
        Me.Cfirmnumber.OptionsColumn.AllowEdit = False
        Me.Cfirmnumber.Visible = True
        Me.Cfirmnumber.VisibleIndex = 2
        Me.Cfirmnumber.Width = 100
        '
        'NREJECT
        '
        Me.NREJECT.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.NREJECT.AppearanceCell.Options.UseFont = True
        Me.NREJECT.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.NREJECT.AppearanceHeader.Options.UseFont = True
        Me.NREJECT.AppearanceHeader.Options.UseTextOptions = True
        Me.NREJECT.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.NREJECT.Caption = "Reject"
        Me.NREJECT.ColumnEdit = Me.RepReject
        Me.NREJECT.FieldName = "NREJECT"
        Me.NREJECT.Name = "NREJECT"
        Me.NREJECT.Visible = True
        Me.NREJECT.VisibleIndex = 4
        Me.NREJECT.Width = 70
        '
        'RepReject
        '
        Me.RepReject.AutoHeight = False
        Me.RepReject.Caption = "Check"
        Me.RepReject.Name = "RepReject"
        Me.RepReject.ValueChecked = New Decimal(New Integer() {1, 0, 0, 0})
        Me.RepReject.ValueGrayed = New Decimal(New Integer() {0, 0, 0, 0})
        Me.RepReject.ValueUnchecked = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'ReMemoExEdit
        '
        Me.ReMemoExEdit.AutoHeight = False
        Me.ReMemoExEdit.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ReMemoExEdit.Name = "ReMemoExEdit"
        Me.ReMemoExEdit.ShowIcon = False
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.grConVerifyBrokerage
        Me.GridView2.Name = "GridView2"
        Me.GridView2.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Never
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.cmdSave)
        Me.PanelControl2.Controls.Add(Me.cmdExit)
        Me.PanelControl2.Controls.Add(Me.cmdExcel)
        Me.PanelControl2.Controls.Add(Me.cmdRefresh)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl2.Location = New System.Drawing.Point(788, 2)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(164, 54)
        Me.PanelControl2.TabIndex = 292
        '
        'FrmBrokerageSlabverify
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(954, 439)
        Me.Controls.Add(Me.grConVerifyBrokerage)
        Me.Controls.Add(Me.PanelControl1)
        Me.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "FrmBrokerageSlabverify"
        Me.Text = "Brokerage Slab Verify"
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nchkVerifyAllRecords.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgVeriyClientDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lecytevo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.grConVerifyBrokerage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwVerifyBrokerage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepVerify, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepReject, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReMemoExEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblRecordsVerified As DevExpress.XtraEditors.LabelControl
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents lblTotalRecordstoVerify As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblText1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents lblText2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents nchkVerifyAllRecords As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents cmdExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents imgVeriyClientDetails As DevExpress.Utils.ImageCollection
    Friend WithEvents cmdExcel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents DxValidationProvider As DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider
    Friend WithEvents lblbroktype As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lecytevo As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents grConVerifyBrokerage As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwVerifyBrokerage As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents CBROKECODE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CBROKNAME As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NVERIFY As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepVerify As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CCLCODE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Cfirmnumber As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NREJECT As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepReject As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents ReMemoExEdit As DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Private components As System.ComponentModel.IContainer
End Class
