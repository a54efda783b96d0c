Partial Class frmClientUnverify
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClientUnverify))
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.ImgClientUnVerify = New DevExpress.Utils.ImageCollection(Me.components)
        Me.cmdExcel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.chkUnVerifyAllRecords = New DevExpress.XtraEditors.CheckEdit()
        Me.leAcctType = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblAccountType = New DevExpress.XtraEditors.LabelControl()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.tabLdBackOffice = New DevExpress.XtraTab.XtraTabPage()
        Me.GrConLdBackOffice = New DevExpress.XtraGrid.GridControl()
        Me.GrVwLdBackOffice = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CLDCLIENTCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CLDTERMINALID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CLDBRANCHCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CLDFAMILYCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CLDSUBCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NLDCOMMONCLIENTNUMBER = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CLDMAKER = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemCheckEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tabCDSL = New DevExpress.XtraTab.XtraTabPage()
        Me.GrConLdCDSL = New DevExpress.XtraGrid.GridControl()
        Me.GrVwLdCDSL = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CCDSLCLIENTCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCDSLSTATUS = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCDSLSUBSTATUS = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCDSLCUSTOMERCATEGORY = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DCDSLACCOUNTOPENINGDATE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCDSLBRANCHCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCDSLFAMILYCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemCheckEdit4 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridView5 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tabNSDL = New DevExpress.XtraTab.XtraTabPage()
        Me.GrConLdNSDL = New DevExpress.XtraGrid.GridControl()
        Me.grVwLDNSDL = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CNSDLCLIENTCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CNSDLSTATUS = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CNSDLSUBSTATUS = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CNSDLCUSTOMERCATEGORY = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DNSDLACCOUNTOPENINGDATE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CNSDLBRANCHCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CNSDLFAMILYCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit5 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemCheckEdit6 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridView7 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lblRecordstoUnVerify = New DevExpress.XtraEditors.LabelControl()
        Me.lblRecordsUnVerified = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.grConUnVerifyClient = New DevExpress.XtraGrid.GridControl()
        Me.grVwUnVerifyClient = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CCLIENTCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCLIENTNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Unverify = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryVerify = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.NSTATUS = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NCOMMONCLIENTNUMBER = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryReject = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.grpCDSLAccountSignature = New DevExpress.XtraEditors.GroupControl()
        Me.picCDSLBoSignature = New DevExpress.XtraEditors.PictureEdit()
        Me.picNSDLBoSignature = New DevExpress.XtraEditors.PictureEdit()
        Me.grpCDSLPOASignature = New DevExpress.XtraEditors.GroupControl()
        Me.pctPOASignature = New DevExpress.XtraEditors.PictureEdit()
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl5 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl6 = New DevExpress.XtraEditors.PanelControl()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgClientUnVerify, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkUnVerifyAllRecords.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leAcctType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.tabLdBackOffice.SuspendLayout()
        CType(Me.GrConLdBackOffice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrVwLdBackOffice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCDSL.SuspendLayout()
        CType(Me.GrConLdCDSL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrVwLdCDSL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabNSDL.SuspendLayout()
        CType(Me.GrConLdNSDL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwLDNSDL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.grConUnVerifyClient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwUnVerifyClient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryVerify, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryReject, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.grpCDSLAccountSignature, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCDSLAccountSignature.SuspendLayout()
        CType(Me.picCDSLBoSignature.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNSDLBoSignature.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpCDSLPOASignature, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCDSLPOASignature.SuspendLayout()
        CType(Me.pctPOASignature.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl5.SuspendLayout()
        CType(Me.PanelControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl6.SuspendLayout()
        Me.SuspendLayout()
        '
        'DxErrorProvider
        '
        Me.DxErrorProvider.ContainerControl = Me
        '
        'DxValidationProvider
        '
        Me.DxValidationProvider.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Manual
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!)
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
        'cmdExit
        '
        Me.cmdExit.ImageOptions.Image = CType(resources.GetObject("cmdExit.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdExit.ImageOptions.ImageIndex = 4
        Me.cmdExit.ImageOptions.ImageList = Me.ImgClientUnVerify
        Me.cmdExit.Location = New System.Drawing.Point(125, 15)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(36, 30)
        Me.cmdExit.TabIndex = 4
        Me.cmdExit.ToolTip = "Close"
        '
        'ImgClientUnVerify
        '
        Me.ImgClientUnVerify.ImageSize = New System.Drawing.Size(24, 24)
        Me.ImgClientUnVerify.ImageStream = CType(resources.GetObject("ImgClientUnVerify.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImgClientUnVerify.Images.SetKeyName(0, "refreshHS.png")
        Me.ImgClientUnVerify.Images.SetKeyName(1, "saveHS.png")
        Me.ImgClientUnVerify.Images.SetKeyName(2, "undoHS.png")
        Me.ImgClientUnVerify.Images.SetKeyName(3, "excelHS.png")
        Me.ImgClientUnVerify.Images.SetKeyName(4, "closeHS.png")
        '
        'cmdExcel
        '
        Me.cmdExcel.ImageOptions.Image = CType(resources.GetObject("cmdExcel.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdExcel.ImageOptions.ImageIndex = 3
        Me.cmdExcel.ImageOptions.ImageList = Me.ImgClientUnVerify
        Me.cmdExcel.Location = New System.Drawing.Point(85, 15)
        Me.cmdExcel.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(36, 30)
        Me.cmdExcel.TabIndex = 3
        Me.cmdExcel.ToolTip = "Export"
        '
        'cmdSave
        '
        Me.cmdSave.ImageOptions.Image = CType(resources.GetObject("cmdSave.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdSave.ImageOptions.ImageIndex = 1
        Me.cmdSave.ImageOptions.ImageList = Me.ImgClientUnVerify
        Me.cmdSave.Location = New System.Drawing.Point(45, 15)
        Me.cmdSave.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(36, 30)
        Me.cmdSave.TabIndex = 2
        Me.cmdSave.ToolTip = "Unverify"
        '
        'cmdRefresh
        '
        Me.cmdRefresh.ImageOptions.Image = CType(resources.GetObject("cmdRefresh.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdRefresh.ImageOptions.ImageIndex = 0
        Me.cmdRefresh.ImageOptions.ImageList = Me.ImgClientUnVerify
        Me.cmdRefresh.Location = New System.Drawing.Point(5, 15)
        Me.cmdRefresh.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(36, 30)
        Me.cmdRefresh.TabIndex = 1
        Me.cmdRefresh.ToolTip = "Refresh"
        '
        'chkUnVerifyAllRecords
        '
        Me.chkUnVerifyAllRecords.Location = New System.Drawing.Point(6, 16)
        Me.chkUnVerifyAllRecords.Margin = New System.Windows.Forms.Padding(2)
        Me.chkUnVerifyAllRecords.Name = "chkUnVerifyAllRecords"
        Me.chkUnVerifyAllRecords.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.chkUnVerifyAllRecords.Properties.Appearance.Options.UseBackColor = True
        Me.chkUnVerifyAllRecords.Properties.Caption = "Verify All Records"
        Me.chkUnVerifyAllRecords.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkUnVerifyAllRecords.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkUnVerifyAllRecords.Size = New System.Drawing.Size(165, 20)
        Me.chkUnVerifyAllRecords.StyleController = Me.stccLabelController
        Me.chkUnVerifyAllRecords.TabIndex = 261
        Me.chkUnVerifyAllRecords.Tag = ""
        '
        'leAcctType
        '
        Me.leAcctType.EnterMoveNextControl = True
        Me.leAcctType.Location = New System.Drawing.Point(91, 15)
        Me.leAcctType.Margin = New System.Windows.Forms.Padding(2)
        Me.leAcctType.Name = "leAcctType"
        Me.leAcctType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leAcctType.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", "Account Type", 150, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ID", "ID")})
        Me.leAcctType.Properties.DisplayMember = "Name"
        Me.leAcctType.Properties.NullText = ""
        Me.leAcctType.Properties.PopupFormMinSize = New System.Drawing.Size(150, 50)
        Me.leAcctType.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leAcctType.Properties.ValueMember = "ID"
        Me.leAcctType.Size = New System.Drawing.Size(181, 22)
        Me.leAcctType.StyleController = Me.stccLabelController
        Me.leAcctType.TabIndex = 0
        '
        'lblAccountType
        '
        Me.lblAccountType.Location = New System.Drawing.Point(5, 18)
        Me.lblAccountType.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.lblAccountType.Name = "lblAccountType"
        Me.lblAccountType.Size = New System.Drawing.Size(79, 16)
        Me.lblAccountType.StyleController = Me.stccLabelController
        Me.lblAccountType.TabIndex = 259
        Me.lblAccountType.Text = "Account Type"
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XtraTabControl1.Appearance.Options.UseFont = True
        Me.XtraTabControl1.AppearancePage.Header.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XtraTabControl1.AppearancePage.Header.Options.UseFont = True
        Me.XtraTabControl1.AppearancePage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XtraTabControl1.AppearancePage.HeaderActive.Options.UseFont = True
        Me.XtraTabControl1.AppearancePage.HeaderDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XtraTabControl1.AppearancePage.HeaderDisabled.Options.UseFont = True
        Me.XtraTabControl1.AppearancePage.HeaderHotTracked.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XtraTabControl1.AppearancePage.HeaderHotTracked.Options.UseFont = True
        Me.XtraTabControl1.AppearancePage.PageClient.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XtraTabControl1.AppearancePage.PageClient.Options.UseFont = True
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.XtraTabControl1.Location = New System.Drawing.Point(0, 321)
        Me.XtraTabControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.tabLdBackOffice
        Me.XtraTabControl1.Size = New System.Drawing.Size(1061, 209)
        Me.XtraTabControl1.TabIndex = 265
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabLdBackOffice, Me.tabCDSL, Me.tabNSDL})
        '
        'tabLdBackOffice
        '
        Me.tabLdBackOffice.Controls.Add(Me.GrConLdBackOffice)
        Me.tabLdBackOffice.Margin = New System.Windows.Forms.Padding(2)
        Me.tabLdBackOffice.Name = "tabLdBackOffice"
        Me.tabLdBackOffice.Size = New System.Drawing.Size(1055, 180)
        Me.tabLdBackOffice.Text = "CDSL Account Unverify"
        '
        'GrConLdBackOffice
        '
        Me.GrConLdBackOffice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrConLdBackOffice.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.GrConLdBackOffice.Location = New System.Drawing.Point(0, 0)
        Me.GrConLdBackOffice.MainView = Me.GrVwLdBackOffice
        Me.GrConLdBackOffice.Margin = New System.Windows.Forms.Padding(2)
        Me.GrConLdBackOffice.Name = "GrConLdBackOffice"
        Me.GrConLdBackOffice.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1, Me.RepositoryItemCheckEdit2})
        Me.GrConLdBackOffice.Size = New System.Drawing.Size(1055, 180)
        Me.GrConLdBackOffice.TabIndex = 259
        Me.GrConLdBackOffice.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GrVwLdBackOffice, Me.GridView3})
        '
        'GrVwLdBackOffice
        '
        Me.GrVwLdBackOffice.ColumnPanelRowHeight = 30
        Me.GrVwLdBackOffice.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.CLDCLIENTCODE, Me.CLDTERMINALID, Me.CLDBRANCHCODE, Me.CLDFAMILYCODE, Me.CLDSUBCODE, Me.NLDCOMMONCLIENTNUMBER, Me.CLDMAKER})
        Me.GrVwLdBackOffice.GridControl = Me.GrConLdBackOffice
        Me.GrVwLdBackOffice.Name = "GrVwLdBackOffice"
        Me.GrVwLdBackOffice.OptionsDetail.AutoZoomDetail = True
        Me.GrVwLdBackOffice.OptionsMenu.EnableColumnMenu = False
        Me.GrVwLdBackOffice.OptionsPrint.AutoWidth = False
        Me.GrVwLdBackOffice.OptionsView.ColumnAutoWidth = False
        Me.GrVwLdBackOffice.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GrVwLdBackOffice.OptionsView.ShowGroupPanel = False
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn1.AppearanceCell.Options.UseFont = True
        Me.GridColumn1.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn1.AppearanceHeader.Options.UseFont = True
        Me.GridColumn1.Caption = "Common Client Number"
        Me.GridColumn1.FieldName = "CCLIENTCODE"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        '
        'CLDCLIENTCODE
        '
        Me.CLDCLIENTCODE.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CLDCLIENTCODE.AppearanceCell.Options.UseFont = True
        Me.CLDCLIENTCODE.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CLDCLIENTCODE.AppearanceHeader.Options.UseFont = True
        Me.CLDCLIENTCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CLDCLIENTCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CLDCLIENTCODE.Caption = "Client Code"
        Me.CLDCLIENTCODE.FieldName = "CLDCLIENTCODE"
        Me.CLDCLIENTCODE.Name = "CLDCLIENTCODE"
        Me.CLDCLIENTCODE.Visible = True
        Me.CLDCLIENTCODE.VisibleIndex = 1
        Me.CLDCLIENTCODE.Width = 125
        '
        'CLDTERMINALID
        '
        Me.CLDTERMINALID.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CLDTERMINALID.AppearanceCell.Options.UseFont = True
        Me.CLDTERMINALID.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CLDTERMINALID.AppearanceHeader.Options.UseFont = True
        Me.CLDTERMINALID.AppearanceHeader.Options.UseTextOptions = True
        Me.CLDTERMINALID.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CLDTERMINALID.Caption = "Terminal ID"
        Me.CLDTERMINALID.FieldName = "CLDTERMINALID"
        Me.CLDTERMINALID.Name = "CLDTERMINALID"
        Me.CLDTERMINALID.Visible = True
        Me.CLDTERMINALID.VisibleIndex = 2
        Me.CLDTERMINALID.Width = 130
        '
        'CLDBRANCHCODE
        '
        Me.CLDBRANCHCODE.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CLDBRANCHCODE.AppearanceCell.Options.UseFont = True
        Me.CLDBRANCHCODE.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CLDBRANCHCODE.AppearanceHeader.Options.UseFont = True
        Me.CLDBRANCHCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CLDBRANCHCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CLDBRANCHCODE.Caption = "Branch Code"
        Me.CLDBRANCHCODE.FieldName = "CLDBRANCHCODE"
        Me.CLDBRANCHCODE.Name = "CLDBRANCHCODE"
        Me.CLDBRANCHCODE.Visible = True
        Me.CLDBRANCHCODE.VisibleIndex = 3
        Me.CLDBRANCHCODE.Width = 139
        '
        'CLDFAMILYCODE
        '
        Me.CLDFAMILYCODE.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CLDFAMILYCODE.AppearanceCell.Options.UseFont = True
        Me.CLDFAMILYCODE.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CLDFAMILYCODE.AppearanceHeader.Options.UseFont = True
        Me.CLDFAMILYCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CLDFAMILYCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CLDFAMILYCODE.Caption = "Family Code"
        Me.CLDFAMILYCODE.FieldName = "CLDFAMILYCODE"
        Me.CLDFAMILYCODE.Name = "CLDFAMILYCODE"
        Me.CLDFAMILYCODE.Visible = True
        Me.CLDFAMILYCODE.VisibleIndex = 4
        Me.CLDFAMILYCODE.Width = 115
        '
        'CLDSUBCODE
        '
        Me.CLDSUBCODE.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CLDSUBCODE.AppearanceCell.Options.UseFont = True
        Me.CLDSUBCODE.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CLDSUBCODE.AppearanceHeader.Options.UseFont = True
        Me.CLDSUBCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CLDSUBCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CLDSUBCODE.Caption = "Sub Code"
        Me.CLDSUBCODE.FieldName = "CLDSUBCODE"
        Me.CLDSUBCODE.Name = "CLDSUBCODE"
        Me.CLDSUBCODE.Visible = True
        Me.CLDSUBCODE.VisibleIndex = 5
        Me.CLDSUBCODE.Width = 105
        '
        'NLDCOMMONCLIENTNUMBER
        '
        Me.NLDCOMMONCLIENTNUMBER.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NLDCOMMONCLIENTNUMBER.AppearanceCell.Options.UseFont = True
        Me.NLDCOMMONCLIENTNUMBER.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NLDCOMMONCLIENTNUMBER.AppearanceHeader.Options.UseFont = True
        Me.NLDCOMMONCLIENTNUMBER.AppearanceHeader.Options.UseTextOptions = True
        Me.NLDCOMMONCLIENTNUMBER.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.NLDCOMMONCLIENTNUMBER.Caption = "CCN Number"
        Me.NLDCOMMONCLIENTNUMBER.FieldName = "NCOMMONCLIENTNUMBER"
        Me.NLDCOMMONCLIENTNUMBER.Name = "NLDCOMMONCLIENTNUMBER"
        Me.NLDCOMMONCLIENTNUMBER.Visible = True
        Me.NLDCOMMONCLIENTNUMBER.VisibleIndex = 6
        Me.NLDCOMMONCLIENTNUMBER.Width = 120
        '
        'CLDMAKER
        '
        Me.CLDMAKER.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CLDMAKER.AppearanceCell.Options.UseFont = True
        Me.CLDMAKER.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CLDMAKER.AppearanceHeader.Options.UseFont = True
        Me.CLDMAKER.AppearanceHeader.Options.UseTextOptions = True
        Me.CLDMAKER.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CLDMAKER.Caption = "Made By"
        Me.CLDMAKER.FieldName = "CLDMAKER"
        Me.CLDMAKER.Name = "CLDMAKER"
        Me.CLDMAKER.Visible = True
        Me.CLDMAKER.VisibleIndex = 7
        Me.CLDMAKER.Width = 160
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Caption = ""
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        Me.RepositoryItemCheckEdit1.ValueChecked = 1
        Me.RepositoryItemCheckEdit1.ValueUnchecked = 0
        '
        'RepositoryItemCheckEdit2
        '
        Me.RepositoryItemCheckEdit2.AutoHeight = False
        Me.RepositoryItemCheckEdit2.Caption = ""
        Me.RepositoryItemCheckEdit2.Name = "RepositoryItemCheckEdit2"
        Me.RepositoryItemCheckEdit2.ValueChecked = 1
        Me.RepositoryItemCheckEdit2.ValueUnchecked = 0
        '
        'GridView3
        '
        Me.GridView3.GridControl = Me.GrConLdBackOffice
        Me.GridView3.Name = "GridView3"
        Me.GridView3.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Never
        '
        'tabCDSL
        '
        Me.tabCDSL.Controls.Add(Me.GrConLdCDSL)
        Me.tabCDSL.Margin = New System.Windows.Forms.Padding(2)
        Me.tabCDSL.Name = "tabCDSL"
        Me.tabCDSL.Size = New System.Drawing.Size(1055, 180)
        Me.tabCDSL.Text = "CDSL Customer Accounts"
        '
        'GrConLdCDSL
        '
        Me.GrConLdCDSL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrConLdCDSL.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.GrConLdCDSL.Location = New System.Drawing.Point(0, 0)
        Me.GrConLdCDSL.MainView = Me.GrVwLdCDSL
        Me.GrConLdCDSL.Margin = New System.Windows.Forms.Padding(2)
        Me.GrConLdCDSL.Name = "GrConLdCDSL"
        Me.GrConLdCDSL.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit3, Me.RepositoryItemCheckEdit4})
        Me.GrConLdCDSL.Size = New System.Drawing.Size(1055, 180)
        Me.GrConLdCDSL.TabIndex = 260
        Me.GrConLdCDSL.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GrVwLdCDSL, Me.GridView5})
        '
        'GrVwLdCDSL
        '
        Me.GrVwLdCDSL.Appearance.ColumnFilterButton.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.GrVwLdCDSL.Appearance.ColumnFilterButton.Options.UseFont = True
        Me.GrVwLdCDSL.ColumnPanelRowHeight = 30
        Me.GrVwLdCDSL.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CCDSLCLIENTCODE, Me.CCDSLSTATUS, Me.CCDSLSUBSTATUS, Me.CCDSLCUSTOMERCATEGORY, Me.DCDSLACCOUNTOPENINGDATE, Me.CCDSLBRANCHCODE, Me.CCDSLFAMILYCODE})
        Me.GrVwLdCDSL.GridControl = Me.GrConLdCDSL
        Me.GrVwLdCDSL.Name = "GrVwLdCDSL"
        Me.GrVwLdCDSL.OptionsDetail.AutoZoomDetail = True
        Me.GrVwLdCDSL.OptionsPrint.AutoWidth = False
        Me.GrVwLdCDSL.OptionsView.ColumnAutoWidth = False
        Me.GrVwLdCDSL.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GrVwLdCDSL.OptionsView.ShowGroupPanel = False
        '
        'CCDSLCLIENTCODE
        '
        Me.CCDSLCLIENTCODE.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.CCDSLCLIENTCODE.AppearanceCell.Options.UseFont = True
        Me.CCDSLCLIENTCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CCDSLCLIENTCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCDSLCLIENTCODE.Caption = "Common Client Number"
        Me.CCDSLCLIENTCODE.FieldName = "CCLIENTCODE"
        Me.CCDSLCLIENTCODE.Name = "CCDSLCLIENTCODE"
        Me.CCDSLCLIENTCODE.Visible = True
        Me.CCDSLCLIENTCODE.VisibleIndex = 0
        Me.CCDSLCLIENTCODE.Width = 121
        '
        'CCDSLSTATUS
        '
        Me.CCDSLSTATUS.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.CCDSLSTATUS.AppearanceCell.Options.UseFont = True
        Me.CCDSLSTATUS.AppearanceHeader.Options.UseTextOptions = True
        Me.CCDSLSTATUS.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCDSLSTATUS.Caption = "Status"
        Me.CCDSLSTATUS.FieldName = "CCDSLSTATUS"
        Me.CCDSLSTATUS.Name = "CCDSLSTATUS"
        Me.CCDSLSTATUS.Visible = True
        Me.CCDSLSTATUS.VisibleIndex = 1
        Me.CCDSLSTATUS.Width = 133
        '
        'CCDSLSUBSTATUS
        '
        Me.CCDSLSUBSTATUS.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.CCDSLSUBSTATUS.AppearanceCell.Options.UseFont = True
        Me.CCDSLSUBSTATUS.AppearanceHeader.Options.UseTextOptions = True
        Me.CCDSLSUBSTATUS.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCDSLSUBSTATUS.Caption = "Sub Status"
        Me.CCDSLSUBSTATUS.FieldName = "CCDSLSUBSTATUS"
        Me.CCDSLSUBSTATUS.Name = "CCDSLSUBSTATUS"
        Me.CCDSLSUBSTATUS.Visible = True
        Me.CCDSLSUBSTATUS.VisibleIndex = 2
        Me.CCDSLSUBSTATUS.Width = 151
        '
        'CCDSLCUSTOMERCATEGORY
        '
        Me.CCDSLCUSTOMERCATEGORY.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.CCDSLCUSTOMERCATEGORY.AppearanceCell.Options.UseFont = True
        Me.CCDSLCUSTOMERCATEGORY.AppearanceHeader.Options.UseTextOptions = True
        Me.CCDSLCUSTOMERCATEGORY.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCDSLCUSTOMERCATEGORY.Caption = "Category"
        Me.CCDSLCUSTOMERCATEGORY.FieldName = "CCDSLCUSTOMERCATEGORY"
        Me.CCDSLCUSTOMERCATEGORY.Name = "CCDSLCUSTOMERCATEGORY"
        Me.CCDSLCUSTOMERCATEGORY.Visible = True
        Me.CCDSLCUSTOMERCATEGORY.VisibleIndex = 3
        Me.CCDSLCUSTOMERCATEGORY.Width = 147
        '
        'DCDSLACCOUNTOPENINGDATE
        '
        Me.DCDSLACCOUNTOPENINGDATE.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.DCDSLACCOUNTOPENINGDATE.AppearanceCell.Options.UseFont = True
        Me.DCDSLACCOUNTOPENINGDATE.AppearanceHeader.Options.UseTextOptions = True
        Me.DCDSLACCOUNTOPENINGDATE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.DCDSLACCOUNTOPENINGDATE.Caption = "Open Date"
        Me.DCDSLACCOUNTOPENINGDATE.FieldName = "DCDSLACCOUNTOPENINGDATE"
        Me.DCDSLACCOUNTOPENINGDATE.Name = "DCDSLACCOUNTOPENINGDATE"
        Me.DCDSLACCOUNTOPENINGDATE.Visible = True
        Me.DCDSLACCOUNTOPENINGDATE.VisibleIndex = 4
        Me.DCDSLACCOUNTOPENINGDATE.Width = 143
        '
        'CCDSLBRANCHCODE
        '
        Me.CCDSLBRANCHCODE.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.CCDSLBRANCHCODE.AppearanceCell.Options.UseFont = True
        Me.CCDSLBRANCHCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CCDSLBRANCHCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCDSLBRANCHCODE.Caption = "Branch"
        Me.CCDSLBRANCHCODE.FieldName = "CLDBRANCHCODE"
        Me.CCDSLBRANCHCODE.Name = "CCDSLBRANCHCODE"
        Me.CCDSLBRANCHCODE.Visible = True
        Me.CCDSLBRANCHCODE.VisibleIndex = 5
        Me.CCDSLBRANCHCODE.Width = 141
        '
        'CCDSLFAMILYCODE
        '
        Me.CCDSLFAMILYCODE.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.CCDSLFAMILYCODE.AppearanceCell.Options.UseFont = True
        Me.CCDSLFAMILYCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CCDSLFAMILYCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCDSLFAMILYCODE.Caption = "Family"
        Me.CCDSLFAMILYCODE.FieldName = "CLDFAMILYCODE"
        Me.CCDSLFAMILYCODE.Name = "CCDSLFAMILYCODE"
        Me.CCDSLFAMILYCODE.Visible = True
        Me.CCDSLFAMILYCODE.VisibleIndex = 6
        Me.CCDSLFAMILYCODE.Width = 183
        '
        'RepositoryItemCheckEdit3
        '
        Me.RepositoryItemCheckEdit3.AutoHeight = False
        Me.RepositoryItemCheckEdit3.Caption = ""
        Me.RepositoryItemCheckEdit3.Name = "RepositoryItemCheckEdit3"
        Me.RepositoryItemCheckEdit3.ValueChecked = 1
        Me.RepositoryItemCheckEdit3.ValueUnchecked = 0
        '
        'RepositoryItemCheckEdit4
        '
        Me.RepositoryItemCheckEdit4.AutoHeight = False
        Me.RepositoryItemCheckEdit4.Caption = ""
        Me.RepositoryItemCheckEdit4.Name = "RepositoryItemCheckEdit4"
        Me.RepositoryItemCheckEdit4.ValueChecked = 1
        Me.RepositoryItemCheckEdit4.ValueUnchecked = 0
        '
        'GridView5
        '
        Me.GridView5.GridControl = Me.GrConLdCDSL
        Me.GridView5.Name = "GridView5"
        Me.GridView5.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Never
        '
        'tabNSDL
        '
        Me.tabNSDL.Controls.Add(Me.GrConLdNSDL)
        Me.tabNSDL.Margin = New System.Windows.Forms.Padding(2)
        Me.tabNSDL.Name = "tabNSDL"
        Me.tabNSDL.Size = New System.Drawing.Size(1055, 180)
        Me.tabNSDL.Text = "CDSL NRI Accounts"
        '
        'GrConLdNSDL
        '
        Me.GrConLdNSDL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrConLdNSDL.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.GrConLdNSDL.Location = New System.Drawing.Point(0, 0)
        Me.GrConLdNSDL.MainView = Me.grVwLDNSDL
        Me.GrConLdNSDL.Margin = New System.Windows.Forms.Padding(2)
        Me.GrConLdNSDL.Name = "GrConLdNSDL"
        Me.GrConLdNSDL.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit5, Me.RepositoryItemCheckEdit6})
        Me.GrConLdNSDL.Size = New System.Drawing.Size(1055, 180)
        Me.GrConLdNSDL.TabIndex = 260
        Me.GrConLdNSDL.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwLDNSDL, Me.GridView7})
        '
        'grVwLDNSDL
        '
        Me.grVwLDNSDL.ColumnPanelRowHeight = 30
        Me.grVwLDNSDL.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CNSDLCLIENTCODE, Me.CNSDLSTATUS, Me.CNSDLSUBSTATUS, Me.CNSDLCUSTOMERCATEGORY, Me.DNSDLACCOUNTOPENINGDATE, Me.CNSDLBRANCHCODE, Me.CNSDLFAMILYCODE})
        Me.grVwLDNSDL.GridControl = Me.GrConLdNSDL
        Me.grVwLDNSDL.Name = "grVwLDNSDL"
        Me.grVwLDNSDL.OptionsDetail.AutoZoomDetail = True
        Me.grVwLDNSDL.OptionsPrint.AutoWidth = False
        Me.grVwLDNSDL.OptionsView.ColumnAutoWidth = False
        Me.grVwLDNSDL.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grVwLDNSDL.OptionsView.ShowGroupPanel = False
        '
        'CNSDLCLIENTCODE
        '
        Me.CNSDLCLIENTCODE.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CNSDLCLIENTCODE.AppearanceCell.Options.UseFont = True
        Me.CNSDLCLIENTCODE.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CNSDLCLIENTCODE.AppearanceHeader.Options.UseFont = True
        Me.CNSDLCLIENTCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CNSDLCLIENTCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CNSDLCLIENTCODE.Caption = "Common Client Number"
        Me.CNSDLCLIENTCODE.FieldName = "CNSDLCLIENTCODE"
        Me.CNSDLCLIENTCODE.Name = "CNSDLCLIENTCODE"
        Me.CNSDLCLIENTCODE.Visible = True
        Me.CNSDLCLIENTCODE.VisibleIndex = 0
        Me.CNSDLCLIENTCODE.Width = 117
        '
        'CNSDLSTATUS
        '
        Me.CNSDLSTATUS.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CNSDLSTATUS.AppearanceCell.Options.UseFont = True
        Me.CNSDLSTATUS.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CNSDLSTATUS.AppearanceHeader.Options.UseFont = True
        Me.CNSDLSTATUS.AppearanceHeader.Options.UseTextOptions = True
        Me.CNSDLSTATUS.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CNSDLSTATUS.Caption = "Status"
        Me.CNSDLSTATUS.FieldName = "CNSDLSTATUS"
        Me.CNSDLSTATUS.Name = "CNSDLSTATUS"
        Me.CNSDLSTATUS.Visible = True
        Me.CNSDLSTATUS.VisibleIndex = 1
        Me.CNSDLSTATUS.Width = 130
        '
        'CNSDLSUBSTATUS
        '
        Me.CNSDLSUBSTATUS.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CNSDLSUBSTATUS.AppearanceCell.Options.UseFont = True
        Me.CNSDLSUBSTATUS.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CNSDLSUBSTATUS.AppearanceHeader.Options.UseFont = True
        Me.CNSDLSUBSTATUS.AppearanceHeader.Options.UseTextOptions = True
        Me.CNSDLSUBSTATUS.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CNSDLSUBSTATUS.Caption = "Sub Status"
        Me.CNSDLSUBSTATUS.FieldName = "CNSDLSUBSTATUS"
        Me.CNSDLSUBSTATUS.Name = "CNSDLSUBSTATUS"
        Me.CNSDLSUBSTATUS.Visible = True
        Me.CNSDLSUBSTATUS.VisibleIndex = 2
        Me.CNSDLSUBSTATUS.Width = 139
        '
        'CNSDLCUSTOMERCATEGORY
        '
        Me.CNSDLCUSTOMERCATEGORY.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CNSDLCUSTOMERCATEGORY.AppearanceCell.Options.UseFont = True
        Me.CNSDLCUSTOMERCATEGORY.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CNSDLCUSTOMERCATEGORY.AppearanceHeader.Options.UseFont = True
        Me.CNSDLCUSTOMERCATEGORY.AppearanceHeader.Options.UseTextOptions = True
        Me.CNSDLCUSTOMERCATEGORY.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CNSDLCUSTOMERCATEGORY.Caption = "Category"
        Me.CNSDLCUSTOMERCATEGORY.FieldName = "CNSDLCUSTOMERCATEGORY"
        Me.CNSDLCUSTOMERCATEGORY.Name = "CNSDLCUSTOMERCATEGORY"
        Me.CNSDLCUSTOMERCATEGORY.Visible = True
        Me.CNSDLCUSTOMERCATEGORY.VisibleIndex = 3
        Me.CNSDLCUSTOMERCATEGORY.Width = 115
        '
        'DNSDLACCOUNTOPENINGDATE
        '
        Me.DNSDLACCOUNTOPENINGDATE.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DNSDLACCOUNTOPENINGDATE.AppearanceCell.Options.UseFont = True
        Me.DNSDLACCOUNTOPENINGDATE.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DNSDLACCOUNTOPENINGDATE.AppearanceHeader.Options.UseFont = True
        Me.DNSDLACCOUNTOPENINGDATE.AppearanceHeader.Options.UseTextOptions = True
        Me.DNSDLACCOUNTOPENINGDATE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.DNSDLACCOUNTOPENINGDATE.Caption = "Accout OpenDate"
        Me.DNSDLACCOUNTOPENINGDATE.FieldName = "DCDSLACCOUNTOPENINGDATE"
        Me.DNSDLACCOUNTOPENINGDATE.Name = "DNSDLACCOUNTOPENINGDATE"
        Me.DNSDLACCOUNTOPENINGDATE.Visible = True
        Me.DNSDLACCOUNTOPENINGDATE.VisibleIndex = 4
        Me.DNSDLACCOUNTOPENINGDATE.Width = 123
        '
        'CNSDLBRANCHCODE
        '
        Me.CNSDLBRANCHCODE.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CNSDLBRANCHCODE.AppearanceCell.Options.UseFont = True
        Me.CNSDLBRANCHCODE.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CNSDLBRANCHCODE.AppearanceHeader.Options.UseFont = True
        Me.CNSDLBRANCHCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CNSDLBRANCHCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CNSDLBRANCHCODE.Caption = "Branch"
        Me.CNSDLBRANCHCODE.FieldName = "CLDBRANCHCODE"
        Me.CNSDLBRANCHCODE.Name = "CNSDLBRANCHCODE"
        Me.CNSDLBRANCHCODE.Visible = True
        Me.CNSDLBRANCHCODE.VisibleIndex = 5
        Me.CNSDLBRANCHCODE.Width = 176
        '
        'CNSDLFAMILYCODE
        '
        Me.CNSDLFAMILYCODE.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CNSDLFAMILYCODE.AppearanceCell.Options.UseFont = True
        Me.CNSDLFAMILYCODE.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CNSDLFAMILYCODE.AppearanceHeader.Options.UseFont = True
        Me.CNSDLFAMILYCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CNSDLFAMILYCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CNSDLFAMILYCODE.Caption = "Family"
        Me.CNSDLFAMILYCODE.FieldName = "CLDFAMILYCODE"
        Me.CNSDLFAMILYCODE.Name = "CNSDLFAMILYCODE"
        Me.CNSDLFAMILYCODE.Visible = True
        Me.CNSDLFAMILYCODE.VisibleIndex = 6
        Me.CNSDLFAMILYCODE.Width = 175
        '
        'RepositoryItemCheckEdit5
        '
        Me.RepositoryItemCheckEdit5.AutoHeight = False
        Me.RepositoryItemCheckEdit5.Caption = ""
        Me.RepositoryItemCheckEdit5.Name = "RepositoryItemCheckEdit5"
        Me.RepositoryItemCheckEdit5.ValueChecked = 1
        Me.RepositoryItemCheckEdit5.ValueUnchecked = 0
        '
        'RepositoryItemCheckEdit6
        '
        Me.RepositoryItemCheckEdit6.AutoHeight = False
        Me.RepositoryItemCheckEdit6.Caption = ""
        Me.RepositoryItemCheckEdit6.Name = "RepositoryItemCheckEdit6"
        Me.RepositoryItemCheckEdit6.ValueChecked = 1
        Me.RepositoryItemCheckEdit6.ValueUnchecked = 0
        '
        'GridView7
        '
        Me.GridView7.GridControl = Me.GrConLdNSDL
        Me.GridView7.Name = "GridView7"
        Me.GridView7.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Never
        '
        'lblRecordstoUnVerify
        '
        Me.lblRecordstoUnVerify.Location = New System.Drawing.Point(13, 9)
        Me.lblRecordstoUnVerify.Margin = New System.Windows.Forms.Padding(2)
        Me.lblRecordstoUnVerify.Name = "lblRecordstoUnVerify"
        Me.lblRecordstoUnVerify.Size = New System.Drawing.Size(161, 16)
        Me.lblRecordstoUnVerify.StyleController = Me.stccLabelController
        Me.lblRecordstoUnVerify.TabIndex = 267
        Me.lblRecordstoUnVerify.Text = "No. of Records to Unverify -"
        '
        'lblRecordsUnVerified
        '
        Me.lblRecordsUnVerified.Location = New System.Drawing.Point(13, 29)
        Me.lblRecordsUnVerified.Margin = New System.Windows.Forms.Padding(2)
        Me.lblRecordsUnVerified.Name = "lblRecordsUnVerified"
        Me.lblRecordsUnVerified.Size = New System.Drawing.Size(123, 16)
        Me.lblRecordsUnVerified.StyleController = Me.stccLabelController
        Me.lblRecordsUnVerified.TabIndex = 266
        Me.lblRecordsUnVerified.Text = "No. of Records Verified -"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.PanelControl6)
        Me.PanelControl1.Controls.Add(Me.PanelControl5)
        Me.PanelControl1.Controls.Add(Me.PanelControl4)
        Me.PanelControl1.Controls.Add(Me.PanelControl2)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1061, 63)
        Me.PanelControl1.TabIndex = 268
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.cmdExit)
        Me.PanelControl2.Controls.Add(Me.cmdRefresh)
        Me.PanelControl2.Controls.Add(Me.cmdSave)
        Me.PanelControl2.Controls.Add(Me.cmdExcel)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl2.Location = New System.Drawing.Point(890, 2)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(169, 59)
        Me.PanelControl2.TabIndex = 0
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.grConUnVerifyClient)
        Me.PanelControl3.Controls.Add(Me.SplitContainerControl1)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl3.Location = New System.Drawing.Point(0, 63)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(1061, 258)
        Me.PanelControl3.TabIndex = 270
        '
        'grConUnVerifyClient
        '
        Me.grConUnVerifyClient.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConUnVerifyClient.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConUnVerifyClient.Location = New System.Drawing.Point(2, 2)
        Me.grConUnVerifyClient.MainView = Me.grVwUnVerifyClient
        Me.grConUnVerifyClient.Margin = New System.Windows.Forms.Padding(2)
        Me.grConUnVerifyClient.Name = "grConUnVerifyClient"
        Me.grConUnVerifyClient.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryVerify, Me.RepositoryReject})
        Me.grConUnVerifyClient.Size = New System.Drawing.Size(603, 254)
        Me.grConUnVerifyClient.TabIndex = 266
        Me.grConUnVerifyClient.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwUnVerifyClient, Me.GridView2})
        '
        'grVwUnVerifyClient
        '
        Me.grVwUnVerifyClient.Appearance.ColumnFilterButton.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grVwUnVerifyClient.Appearance.ColumnFilterButton.Options.UseFont = True
        Me.grVwUnVerifyClient.ColumnPanelRowHeight = 30
        Me.grVwUnVerifyClient.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CCLIENTCODE, Me.CCLIENTNAME, Me.Unverify, Me.NSTATUS, Me.NCOMMONCLIENTNUMBER})
        Me.grVwUnVerifyClient.GridControl = Me.grConUnVerifyClient
        Me.grVwUnVerifyClient.Name = "grVwUnVerifyClient"
        Me.grVwUnVerifyClient.OptionsBehavior.AllowIncrementalSearch = True
        Me.grVwUnVerifyClient.OptionsDetail.AutoZoomDetail = True
        Me.grVwUnVerifyClient.OptionsMenu.EnableColumnMenu = False
        Me.grVwUnVerifyClient.OptionsPrint.AutoWidth = False
        Me.grVwUnVerifyClient.OptionsView.ColumnAutoWidth = False
        Me.grVwUnVerifyClient.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grVwUnVerifyClient.OptionsView.ShowGroupPanel = False
        '
        'CCLIENTCODE
        '
        Me.CCLIENTCODE.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCLIENTCODE.AppearanceCell.Options.UseFont = True
        Me.CCLIENTCODE.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCLIENTCODE.AppearanceHeader.Options.UseFont = True
        Me.CCLIENTCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CCLIENTCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCLIENTCODE.Caption = "Client Code"
        Me.CCLIENTCODE.FieldName = "CCLIENTCODE"
        Me.CCLIENTCODE.Name = "CCLIENTCODE"
        Me.CCLIENTCODE.Visible = True
        Me.CCLIENTCODE.VisibleIndex = 0
        Me.CCLIENTCODE.Width = 100
        '
        'CCLIENTNAME
        '
        Me.CCLIENTNAME.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCLIENTNAME.AppearanceCell.Options.UseFont = True
        Me.CCLIENTNAME.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCLIENTNAME.AppearanceHeader.Options.UseFont = True
        Me.CCLIENTNAME.AppearanceHeader.Options.UseTextOptions = True
        Me.CCLIENTNAME.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCLIENTNAME.Caption = "Client Name"
        Me.CCLIENTNAME.FieldName = "CCLIENTNAME"
        Me.CCLIENTNAME.Name = "CCLIENTNAME"
        Me.CCLIENTNAME.Visible = True
        Me.CCLIENTNAME.VisibleIndex = 1
        Me.CCLIENTNAME.Width = 380
        '
        'Unverify
        '
        Me.Unverify.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Unverify.AppearanceCell.Options.UseFont = True
        Me.Unverify.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Unverify.AppearanceHeader.Options.UseFont = True
        Me.Unverify.AppearanceHeader.Options.UseTextOptions = True
        Me.Unverify.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.Unverify.Caption = "Unverify"
        Me.Unverify.ColumnEdit = Me.RepositoryVerify
        Me.Unverify.FieldName = "NUNVERIFY"
        Me.Unverify.Name = "Unverify"
        Me.Unverify.Visible = True
        Me.Unverify.VisibleIndex = 2
        Me.Unverify.Width = 90
        '
        'RepositoryVerify
        '
        Me.RepositoryVerify.AutoHeight = False
        Me.RepositoryVerify.Caption = ""
        Me.RepositoryVerify.Name = "RepositoryVerify"
        Me.RepositoryVerify.ValueChecked = 1
        Me.RepositoryVerify.ValueUnchecked = 0
        '
        'NSTATUS
        '
        Me.NSTATUS.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NSTATUS.AppearanceCell.Options.UseFont = True
        Me.NSTATUS.Caption = "Status"
        Me.NSTATUS.FieldName = "NSTATUS"
        Me.NSTATUS.Name = "NSTATUS"
        '
        'NCOMMONCLIENTNUMBER
        '
        Me.NCOMMONCLIENTNUMBER.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NCOMMONCLIENTNUMBER.AppearanceCell.Options.UseFont = True
        Me.NCOMMONCLIENTNUMBER.Caption = "NCOMMONCLIENTNUMBER"
        Me.NCOMMONCLIENTNUMBER.FieldName = "NCOMMONCLIENTNUMBER"
        Me.NCOMMONCLIENTNUMBER.Name = "NCOMMONCLIENTNUMBER"
        '
        'RepositoryReject
        '
        Me.RepositoryReject.AutoHeight = False
        Me.RepositoryReject.Caption = ""
        Me.RepositoryReject.Name = "RepositoryReject"
        Me.RepositoryReject.ValueChecked = 1
        Me.RepositoryReject.ValueUnchecked = 0
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.grConUnVerifyClient
        Me.GridView2.Name = "GridView2"
        Me.GridView2.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Never
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Right
        Me.SplitContainerControl1.Horizontal = False
        Me.SplitContainerControl1.Location = New System.Drawing.Point(605, 2)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.grpCDSLAccountSignature)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.grpCDSLPOASignature)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(454, 254)
        Me.SplitContainerControl1.SplitterPosition = 148
        Me.SplitContainerControl1.TabIndex = 0
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'grpCDSLAccountSignature
        '
        Me.grpCDSLAccountSignature.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.grpCDSLAccountSignature.Appearance.Options.UseFont = True
        Me.grpCDSLAccountSignature.Appearance.Options.UseTextOptions = True
        Me.grpCDSLAccountSignature.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grpCDSLAccountSignature.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.grpCDSLAccountSignature.AppearanceCaption.Options.UseFont = True
        Me.grpCDSLAccountSignature.Controls.Add(Me.picCDSLBoSignature)
        Me.grpCDSLAccountSignature.Controls.Add(Me.picNSDLBoSignature)
        Me.grpCDSLAccountSignature.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpCDSLAccountSignature.Location = New System.Drawing.Point(0, 0)
        Me.grpCDSLAccountSignature.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.grpCDSLAccountSignature.Name = "grpCDSLAccountSignature"
        Me.grpCDSLAccountSignature.Size = New System.Drawing.Size(454, 148)
        Me.grpCDSLAccountSignature.TabIndex = 263
        Me.grpCDSLAccountSignature.Text = "Depository Signature"
        '
        'picCDSLBoSignature
        '
        Me.picCDSLBoSignature.Cursor = System.Windows.Forms.Cursors.Default
        Me.picCDSLBoSignature.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picCDSLBoSignature.Location = New System.Drawing.Point(2, 23)
        Me.picCDSLBoSignature.Margin = New System.Windows.Forms.Padding(2)
        Me.picCDSLBoSignature.Name = "picCDSLBoSignature"
        Me.picCDSLBoSignature.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picCDSLBoSignature.Properties.Appearance.Options.UseFont = True
        Me.picCDSLBoSignature.Properties.ReadOnly = True
        Me.picCDSLBoSignature.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.picCDSLBoSignature.Size = New System.Drawing.Size(227, 123)
        Me.picCDSLBoSignature.TabIndex = 2
        '
        'picNSDLBoSignature
        '
        Me.picNSDLBoSignature.Cursor = System.Windows.Forms.Cursors.Default
        Me.picNSDLBoSignature.Dock = System.Windows.Forms.DockStyle.Right
        Me.picNSDLBoSignature.Location = New System.Drawing.Point(229, 23)
        Me.picNSDLBoSignature.Margin = New System.Windows.Forms.Padding(2)
        Me.picNSDLBoSignature.Name = "picNSDLBoSignature"
        Me.picNSDLBoSignature.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picNSDLBoSignature.Properties.Appearance.Options.UseFont = True
        Me.picNSDLBoSignature.Properties.ReadOnly = True
        Me.picNSDLBoSignature.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.picNSDLBoSignature.Size = New System.Drawing.Size(223, 123)
        Me.picNSDLBoSignature.TabIndex = 1
        '
        'grpCDSLPOASignature
        '
        Me.grpCDSLPOASignature.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.grpCDSLPOASignature.Appearance.Options.UseFont = True
        Me.grpCDSLPOASignature.Appearance.Options.UseTextOptions = True
        Me.grpCDSLPOASignature.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grpCDSLPOASignature.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.grpCDSLPOASignature.AppearanceCaption.Options.UseFont = True
        Me.grpCDSLPOASignature.Controls.Add(Me.pctPOASignature)
        Me.grpCDSLPOASignature.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpCDSLPOASignature.Location = New System.Drawing.Point(0, 0)
        Me.grpCDSLPOASignature.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.grpCDSLPOASignature.Name = "grpCDSLPOASignature"
        Me.grpCDSLPOASignature.Size = New System.Drawing.Size(454, 101)
        Me.grpCDSLPOASignature.TabIndex = 264
        Me.grpCDSLPOASignature.Text = "Client Signature"
        '
        'pctPOASignature
        '
        Me.pctPOASignature.Cursor = System.Windows.Forms.Cursors.Default
        Me.pctPOASignature.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pctPOASignature.Location = New System.Drawing.Point(2, 23)
        Me.pctPOASignature.Margin = New System.Windows.Forms.Padding(2)
        Me.pctPOASignature.Name = "pctPOASignature"
        Me.pctPOASignature.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pctPOASignature.Properties.Appearance.Options.UseFont = True
        Me.pctPOASignature.Properties.ReadOnly = True
        Me.pctPOASignature.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.pctPOASignature.Size = New System.Drawing.Size(450, 76)
        Me.pctPOASignature.TabIndex = 0
        '
        'PanelControl4
        '
        Me.PanelControl4.Controls.Add(Me.lblAccountType)
        Me.PanelControl4.Controls.Add(Me.leAcctType)
        Me.PanelControl4.Location = New System.Drawing.Point(7, 5)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(283, 52)
        Me.PanelControl4.TabIndex = 268
        '
        'PanelControl5
        '
        Me.PanelControl5.Controls.Add(Me.chkUnVerifyAllRecords)
        Me.PanelControl5.Location = New System.Drawing.Point(295, 5)
        Me.PanelControl5.Name = "PanelControl5"
        Me.PanelControl5.Size = New System.Drawing.Size(178, 52)
        Me.PanelControl5.TabIndex = 269
        '
        'PanelControl6
        '
        Me.PanelControl6.Controls.Add(Me.lblRecordstoUnVerify)
        Me.PanelControl6.Controls.Add(Me.lblRecordsUnVerified)
        Me.PanelControl6.Location = New System.Drawing.Point(479, 5)
        Me.PanelControl6.Name = "PanelControl6"
        Me.PanelControl6.Size = New System.Drawing.Size(226, 52)
        Me.PanelControl6.TabIndex = 269
        '
        'frmClientUnverify
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1061, 530)
        Me.Controls.Add(Me.PanelControl3)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "frmClientUnverify"
        Me.Text = "Client Unverify"
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgClientUnVerify, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkUnVerifyAllRecords.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leAcctType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.tabLdBackOffice.ResumeLayout(False)
        CType(Me.GrConLdBackOffice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrVwLdBackOffice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCDSL.ResumeLayout(False)
        CType(Me.GrConLdCDSL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrVwLdCDSL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabNSDL.ResumeLayout(False)
        CType(Me.GrConLdNSDL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwLDNSDL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        CType(Me.grConUnVerifyClient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwUnVerifyClient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryVerify, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryReject, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.grpCDSLAccountSignature, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCDSLAccountSignature.ResumeLayout(False)
        CType(Me.picCDSLBoSignature.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNSDLBoSignature.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpCDSLPOASignature, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCDSLPOASignature.ResumeLayout(False)
        CType(Me.pctPOASignature.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        Me.PanelControl4.PerformLayout()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl5.ResumeLayout(False)
        CType(Me.PanelControl6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl6.ResumeLayout(False)
        Me.PanelControl6.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
