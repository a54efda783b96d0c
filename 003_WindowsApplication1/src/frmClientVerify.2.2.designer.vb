Partial Class frmClientVerify
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClientVerify))
        Me.lblAccountType = New DevExpress.XtraEditors.LabelControl()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.leAcctType = New DevExpress.XtraEditors.LookUpEdit()
        Me.rdgrprecordtype = New DevExpress.XtraEditors.RadioGroup()
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.cmdExcel = New DevExpress.XtraEditors.SimpleButton()
        Me.imgVeriyClientDetails = New DevExpress.Utils.ImageCollection(Me.components)
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.nchkVerifyAllRecords = New DevExpress.XtraEditors.CheckEdit()
        Me.stccCheckController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.tabControl = New DevExpress.XtraTab.XtraTabControl()
        Me.tabLdBackOffice = New DevExpress.XtraTab.XtraTabPage()
        Me.GrConLDBackOffice = New DevExpress.XtraGrid.GridControl()
        Me.GrVwLDBackOffice = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CLDCLIENTCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CLDCLIENTNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CTERMINALID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CBRANCHCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CFAMILYCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CSUBCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NCOMMONCLIENTNUMBER = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CMAKER = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tabCDSL = New DevExpress.XtraTab.XtraTabPage()
        Me.GrConLDCDSL = New DevExpress.XtraGrid.GridControl()
        Me.GrVwLDCDSL = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CCDSLCLIENTCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCDSLCLIENTNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCDSLSTATUS = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCDSLSUBSTATUS = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCDSLCUSTOMERCATEGORY = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DCDSLACCOUNTOPENINGDATE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCDSLCDSLBRANCHCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCDSLCDSLFAMILYCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView5 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tabNSDL = New DevExpress.XtraTab.XtraTabPage()
        Me.GrConLDNSDL = New DevExpress.XtraGrid.GridControl()
        Me.GrVwLDNSDL = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CNSDLCLIENTCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CNSDLCLIENTNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CNSDLSTATUS = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CNSDLSUBSTATUS = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CNSDLCUSTOMERCATEGORY = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DNSDLACCOUNTOPENINGDATE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CNSDLBRANCHCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CNSDLFAMILYCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView4 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lblText2 = New DevExpress.XtraEditors.LabelControl()
        Me.lblText1 = New DevExpress.XtraEditors.LabelControl()
        Me.lblTotalRecordstoVerify = New DevExpress.XtraEditors.LabelControl()
        Me.lblRecordsVerified = New DevExpress.XtraEditors.LabelControl()
        Me.Pnldate = New DevExpress.XtraEditors.PanelControl()
        Me.ddptodt = New DevExpress.XtraEditors.DateEdit()
        Me.ddpfromdt = New DevExpress.XtraEditors.DateEdit()
        Me.lblfromdt = New DevExpress.XtraEditors.LabelControl()
        Me.lbltodt = New DevExpress.XtraEditors.LabelControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ctxtMaker = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl5 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.grConVerifyClient = New DevExpress.XtraGrid.GridControl()
        Me.grVwVerifyClient = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CCLIENTCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCLIENTNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NVERIFY = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepVerify = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NREJECT = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepReject = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.CREASON = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repotxtreason = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ReMemoExEdit = New DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.grpCDSLAccountSignature = New DevExpress.XtraEditors.GroupControl()
        Me.picBonsdlSignature = New DevExpress.XtraEditors.PictureEdit()
        Me.picldsignature = New DevExpress.XtraEditors.PictureEdit()
        Me.picBocdslSignature = New DevExpress.XtraEditors.PictureEdit()
        Me.grpCDSLPOASignature = New DevExpress.XtraEditors.GroupControl()
        Me.picCDSLPOASignature = New DevExpress.XtraEditors.PictureEdit()
        Me.picNsdlPOASignature = New DevExpress.XtraEditors.PictureEdit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leAcctType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rdgrprecordtype.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgVeriyClientDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nchkVerifyAllRecords.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccCheckController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabControl.SuspendLayout()
        Me.tabLdBackOffice.SuspendLayout()
        CType(Me.GrConLDBackOffice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrVwLDBackOffice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabCDSL.SuspendLayout()
        CType(Me.GrConLDCDSL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrVwLDCDSL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabNSDL.SuspendLayout()
        CType(Me.GrConLDNSDL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrVwLDNSDL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pnldate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pnldate.SuspendLayout()
        CType(Me.ddptodt.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddptodt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpfromdt.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpfromdt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtMaker.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl5.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.grConVerifyClient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwVerifyClient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepVerify, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepReject, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repotxtreason, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReMemoExEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.grpCDSLAccountSignature, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCDSLAccountSignature.SuspendLayout()
        CType(Me.picBonsdlSignature.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picldsignature.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBocdslSignature.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpCDSLPOASignature, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCDSLPOASignature.SuspendLayout()
        CType(Me.picCDSLPOASignature.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNsdlPOASignature.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblAccountType
        '
        Me.lblAccountType.Location = New System.Drawing.Point(18, 14)
        Me.lblAccountType.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.lblAccountType.Name = "lblAccountType"
        Me.lblAccountType.Size = New System.Drawing.Size(79, 16)
        Me.lblAccountType.StyleController = Me.stccLabelController
        Me.lblAccountType.TabIndex = 14
        Me.lblAccountType.Text = "Account Type"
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
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.BackColor = System.Drawing.Color.White
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseBackColor = True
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
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'DxErrorProvider
        '
        Me.DxErrorProvider.ContainerControl = Me
        '
        'leAcctType
        '
        Me.leAcctType.EnterMoveNextControl = True
        Me.DxValidationProvider.SetIconAlignment(Me.leAcctType, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.DxErrorProvider.SetIconAlignment(Me.leAcctType, System.Windows.Forms.ErrorIconAlignment.MiddleRight)
        Me.leAcctType.Location = New System.Drawing.Point(108, 11)
        Me.leAcctType.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.leAcctType.Name = "leAcctType"
        Me.leAcctType.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leAcctType.Properties.Appearance.Options.UseFont = True
        Me.leAcctType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leAcctType.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CACCOUNTDESC", "Account Type", 200, DevExpress.Utils.FormatType.None, "c", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NACCOUNTTYPE", "Actype")})
        Me.leAcctType.Properties.DisplayMember = "CACCOUNTDESC"
        Me.leAcctType.Properties.NullText = " "
        Me.leAcctType.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leAcctType.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leAcctType.Properties.ValueMember = "NACCOUNTTYPE"
        Me.leAcctType.Size = New System.Drawing.Size(198, 20)
        Me.leAcctType.StyleController = Me.stccTextController
        Me.leAcctType.TabIndex = 0
        '
        'rdgrprecordtype
        '
        Me.DxErrorProvider.SetIconAlignment(Me.rdgrprecordtype, System.Windows.Forms.ErrorIconAlignment.TopLeft)
        Me.DxValidationProvider.SetIconAlignment(Me.rdgrprecordtype, System.Windows.Forms.ErrorIconAlignment.TopLeft)
        Me.rdgrprecordtype.Location = New System.Drawing.Point(18, 35)
        Me.rdgrprecordtype.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.rdgrprecordtype.Name = "rdgrprecordtype"
        Me.rdgrprecordtype.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdgrprecordtype.Properties.Appearance.Options.UseFont = True
        Me.rdgrprecordtype.Properties.Columns = 2
        Me.rdgrprecordtype.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Transmitted"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Non-Transmitted")})
        Me.rdgrprecordtype.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.rdgrprecordtype.Size = New System.Drawing.Size(288, 27)
        Me.rdgrprecordtype.TabIndex = 307
        '
        'DxValidationProvider
        '
        Me.DxValidationProvider.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Manual
        '
        'cmdExcel
        '
        Me.cmdExcel.ImageOptions.Image = CType(resources.GetObject("cmdExcel.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdExcel.ImageOptions.ImageIndex = 3
        Me.cmdExcel.ImageOptions.ImageList = Me.imgVeriyClientDetails
        Me.cmdExcel.Location = New System.Drawing.Point(124, 5)
        Me.cmdExcel.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(36, 30)
        Me.cmdExcel.TabIndex = 238
        Me.cmdExcel.ToolTip = "Excel (Ctrl+C)"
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
        'cmdSave
        '
        Me.cmdSave.ImageOptions.Image = CType(resources.GetObject("cmdSave.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdSave.ImageOptions.ImageIndex = 1
        Me.cmdSave.ImageOptions.ImageList = Me.imgVeriyClientDetails
        Me.cmdSave.Location = New System.Drawing.Point(44, 5)
        Me.cmdSave.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(36, 30)
        Me.cmdSave.TabIndex = 236
        Me.cmdSave.ToolTip = "Save (Ctrl+S)"
        '
        'cmdRefresh
        '
        Me.cmdRefresh.ImageOptions.Image = CType(resources.GetObject("cmdRefresh.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdRefresh.ImageOptions.ImageIndex = 0
        Me.cmdRefresh.ImageOptions.ImageList = Me.imgVeriyClientDetails
        Me.cmdRefresh.Location = New System.Drawing.Point(4, 5)
        Me.cmdRefresh.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(36, 30)
        Me.cmdRefresh.TabIndex = 235
        Me.cmdRefresh.ToolTip = "Refresh (Ctrl+R)"
        '
        'cmdExit
        '
        Me.cmdExit.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.Appearance.Options.UseFont = True
        Me.cmdExit.ImageOptions.Image = CType(resources.GetObject("cmdExit.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdExit.ImageOptions.ImageIndex = 4
        Me.cmdExit.ImageOptions.ImageList = Me.imgVeriyClientDetails
        Me.cmdExit.Location = New System.Drawing.Point(84, 5)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(36, 30)
        Me.cmdExit.TabIndex = 239
        Me.cmdExit.ToolTip = "Exit (Ctrl+X)"
        '
        'nchkVerifyAllRecords
        '
        Me.nchkVerifyAllRecords.Location = New System.Drawing.Point(318, 11)
        Me.nchkVerifyAllRecords.Margin = New System.Windows.Forms.Padding(2)
        Me.nchkVerifyAllRecords.Name = "nchkVerifyAllRecords"
        Me.nchkVerifyAllRecords.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.nchkVerifyAllRecords.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nchkVerifyAllRecords.Properties.Appearance.Options.UseBackColor = True
        Me.nchkVerifyAllRecords.Properties.Appearance.Options.UseFont = True
        Me.nchkVerifyAllRecords.Properties.Caption = "Verify All Records"
        Me.nchkVerifyAllRecords.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.nchkVerifyAllRecords.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.nchkVerifyAllRecords.Size = New System.Drawing.Size(122, 20)
        Me.nchkVerifyAllRecords.StyleController = Me.stccCheckController
        Me.nchkVerifyAllRecords.TabIndex = 240
        Me.nchkVerifyAllRecords.Tag = ""
        '
        'stccCheckController
        '
        Me.stccCheckController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.Appearance.Options.UseFont = True
        Me.stccCheckController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.AppearanceDisabled.Options.UseFont = True
        Me.stccCheckController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.AppearanceDropDown.Options.UseFont = True
        Me.stccCheckController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.stccCheckController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccCheckController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stccCheckController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.AppearanceFocused.ForeColor = System.Drawing.Color.Blue
        Me.stccCheckController.AppearanceFocused.Options.UseFont = True
        Me.stccCheckController.AppearanceFocused.Options.UseForeColor = True
        Me.stccCheckController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccCheckController.AppearanceReadOnly.Options.UseFont = True
        Me.stccCheckController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'tabControl
        '
        Me.tabControl.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabControl.Appearance.Options.UseFont = True
        Me.tabControl.AppearancePage.Header.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabControl.AppearancePage.Header.Options.UseFont = True
        Me.tabControl.AppearancePage.HeaderActive.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabControl.AppearancePage.HeaderActive.Options.UseFont = True
        Me.tabControl.AppearancePage.HeaderDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabControl.AppearancePage.HeaderDisabled.Options.UseFont = True
        Me.tabControl.AppearancePage.HeaderHotTracked.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabControl.AppearancePage.HeaderHotTracked.Options.UseFont = True
        Me.tabControl.AppearancePage.PageClient.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabControl.AppearancePage.PageClient.Options.UseFont = True
        Me.tabControl.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tabControl.Location = New System.Drawing.Point(0, 376)
        Me.tabControl.Margin = New System.Windows.Forms.Padding(2)
        Me.tabControl.Name = "tabControl"
        Me.tabControl.SelectedTabPage = Me.tabLdBackOffice
        Me.tabControl.Size = New System.Drawing.Size(1108, 181)
        Me.tabControl.TabIndex = 259
        Me.tabControl.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabLdBackOffice, Me.tabCDSL, Me.tabNSDL})
        '
        'tabLdBackOffice
        '
        Me.tabLdBackOffice.Controls.Add(Me.GrConLDBackOffice)
        Me.tabLdBackOffice.Margin = New System.Windows.Forms.Padding(2)
        Me.tabLdBackOffice.Name = "tabLdBackOffice"
        Me.tabLdBackOffice.Size = New System.Drawing.Size(1102, 152)
        Me.tabLdBackOffice.Text = "LD Back Office"
        '
        'GrConLDBackOffice
        '
        Me.GrConLDBackOffice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrConLDBackOffice.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.GrConLDBackOffice.Location = New System.Drawing.Point(0, 0)
        Me.GrConLDBackOffice.MainView = Me.GrVwLDBackOffice
        Me.GrConLDBackOffice.Margin = New System.Windows.Forms.Padding(2)
        Me.GrConLDBackOffice.Name = "GrConLDBackOffice"
        Me.GrConLDBackOffice.Size = New System.Drawing.Size(1102, 152)
        Me.GrConLDBackOffice.TabIndex = 259
        Me.GrConLDBackOffice.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GrVwLDBackOffice, Me.GridView3})
        '
        'GrVwLDBackOffice
        '
        Me.GrVwLDBackOffice.Appearance.ColumnFilterButton.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.GrVwLDBackOffice.Appearance.ColumnFilterButton.Options.UseFont = True
        Me.GrVwLDBackOffice.ColumnPanelRowHeight = 30
        Me.GrVwLDBackOffice.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CLDCLIENTCODE, Me.CLDCLIENTNAME, Me.CTERMINALID, Me.CBRANCHCODE, Me.CFAMILYCODE, Me.CSUBCODE, Me.NCOMMONCLIENTNUMBER, Me.CMAKER})
        Me.GrVwLDBackOffice.GridControl = Me.GrConLDBackOffice
        Me.GrVwLDBackOffice.Name = "GrVwLDBackOffice"
        Me.GrVwLDBackOffice.OptionsDetail.AutoZoomDetail = True
        Me.GrVwLDBackOffice.OptionsMenu.EnableColumnMenu = False
        Me.GrVwLDBackOffice.OptionsPrint.AutoWidth = False
        Me.GrVwLDBackOffice.OptionsView.ColumnAutoWidth = False
        Me.GrVwLDBackOffice.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GrVwLDBackOffice.OptionsView.ShowGroupPanel = False
        '
        'CLDCLIENTCODE
        '
        Me.CLDCLIENTCODE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.CLDCLIENTCODE.AppearanceCell.Options.UseFont = True
        Me.CLDCLIENTCODE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CLDCLIENTCODE.AppearanceHeader.Options.UseFont = True
        Me.CLDCLIENTCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CLDCLIENTCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CLDCLIENTCODE.Caption = "Client Code"
        Me.CLDCLIENTCODE.FieldName = "CCLIENTCODE"
        Me.CLDCLIENTCODE.Name = "CLDCLIENTCODE"
        Me.CLDCLIENTCODE.Visible = True
        Me.CLDCLIENTCODE.VisibleIndex = 0
        Me.CLDCLIENTCODE.Width = 100
        '
        'CLDCLIENTNAME
        '
        Me.CLDCLIENTNAME.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.CLDCLIENTNAME.AppearanceCell.Options.UseFont = True
        Me.CLDCLIENTNAME.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CLDCLIENTNAME.AppearanceHeader.Options.UseFont = True
        Me.CLDCLIENTNAME.Caption = "Client Name"
        Me.CLDCLIENTNAME.FieldName = "CCLIENTNAME"
        Me.CLDCLIENTNAME.Name = "CLDCLIENTNAME"
        Me.CLDCLIENTNAME.Visible = True
        Me.CLDCLIENTNAME.VisibleIndex = 1
        Me.CLDCLIENTNAME.Width = 227
        '
        'CTERMINALID
        '
        Me.CTERMINALID.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.CTERMINALID.AppearanceCell.Options.UseFont = True
        Me.CTERMINALID.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CTERMINALID.AppearanceHeader.Options.UseFont = True
        Me.CTERMINALID.AppearanceHeader.Options.UseTextOptions = True
        Me.CTERMINALID.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CTERMINALID.Caption = "Terminal Code"
        Me.CTERMINALID.FieldName = "CTERMINALID"
        Me.CTERMINALID.Name = "CTERMINALID"
        Me.CTERMINALID.Visible = True
        Me.CTERMINALID.VisibleIndex = 2
        Me.CTERMINALID.Width = 134
        '
        'CBRANCHCODE
        '
        Me.CBRANCHCODE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.CBRANCHCODE.AppearanceCell.Options.UseFont = True
        Me.CBRANCHCODE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CBRANCHCODE.AppearanceHeader.Options.UseFont = True
        Me.CBRANCHCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CBRANCHCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CBRANCHCODE.Caption = "Branch Code"
        Me.CBRANCHCODE.FieldName = "CBRANCHCODE"
        Me.CBRANCHCODE.Name = "CBRANCHCODE"
        Me.CBRANCHCODE.Visible = True
        Me.CBRANCHCODE.VisibleIndex = 3
        Me.CBRANCHCODE.Width = 108
        '
        'CFAMILYCODE
        '
        Me.CFAMILYCODE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.CFAMILYCODE.AppearanceCell.Options.UseFont = True
        Me.CFAMILYCODE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CFAMILYCODE.AppearanceHeader.Options.UseFont = True
        Me.CFAMILYCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CFAMILYCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CFAMILYCODE.Caption = "Family Code"
        Me.CFAMILYCODE.FieldName = "CFAMILYCODE"
        Me.CFAMILYCODE.Name = "CFAMILYCODE"
        Me.CFAMILYCODE.Visible = True
        Me.CFAMILYCODE.VisibleIndex = 4
        Me.CFAMILYCODE.Width = 144
        '
        'CSUBCODE
        '
        Me.CSUBCODE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.CSUBCODE.AppearanceCell.Options.UseFont = True
        Me.CSUBCODE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CSUBCODE.AppearanceHeader.Options.UseFont = True
        Me.CSUBCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CSUBCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CSUBCODE.Caption = "Sub Code"
        Me.CSUBCODE.FieldName = "CSUBCODE"
        Me.CSUBCODE.Name = "CSUBCODE"
        Me.CSUBCODE.Visible = True
        Me.CSUBCODE.VisibleIndex = 5
        Me.CSUBCODE.Width = 119
        '
        'NCOMMONCLIENTNUMBER
        '
        Me.NCOMMONCLIENTNUMBER.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.NCOMMONCLIENTNUMBER.AppearanceCell.Options.UseFont = True
        Me.NCOMMONCLIENTNUMBER.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.NCOMMONCLIENTNUMBER.AppearanceHeader.Options.UseFont = True
        Me.NCOMMONCLIENTNUMBER.AppearanceHeader.Options.UseTextOptions = True
        Me.NCOMMONCLIENTNUMBER.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.NCOMMONCLIENTNUMBER.Caption = "CCNumber"
        Me.NCOMMONCLIENTNUMBER.FieldName = "NCOMMONCLIENTNUMBER"
        Me.NCOMMONCLIENTNUMBER.Name = "NCOMMONCLIENTNUMBER"
        Me.NCOMMONCLIENTNUMBER.Visible = True
        Me.NCOMMONCLIENTNUMBER.VisibleIndex = 6
        Me.NCOMMONCLIENTNUMBER.Width = 127
        '
        'CMAKER
        '
        Me.CMAKER.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.CMAKER.AppearanceCell.Options.UseFont = True
        Me.CMAKER.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CMAKER.AppearanceHeader.Options.UseFont = True
        Me.CMAKER.AppearanceHeader.Options.UseTextOptions = True
        Me.CMAKER.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CMAKER.Caption = "Maker"
        Me.CMAKER.FieldName = "CMAKER"
        Me.CMAKER.Name = "CMAKER"
        Me.CMAKER.Visible = True
        Me.CMAKER.VisibleIndex = 7
        Me.CMAKER.Width = 127
        '
        'GridView3
        '
        Me.GridView3.GridControl = Me.GrConLDBackOffice
        Me.GridView3.Name = "GridView3"
        Me.GridView3.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Never
        '
        'tabCDSL
        '
        Me.tabCDSL.Controls.Add(Me.GrConLDCDSL)
        Me.tabCDSL.Margin = New System.Windows.Forms.Padding(2)
        Me.tabCDSL.Name = "tabCDSL"
        Me.tabCDSL.Size = New System.Drawing.Size(1102, 152)
        Me.tabCDSL.Text = "LD CDSL"
        '
        'GrConLDCDSL
        '
        Me.GrConLDCDSL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrConLDCDSL.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.GrConLDCDSL.Location = New System.Drawing.Point(0, 0)
        Me.GrConLDCDSL.MainView = Me.GrVwLDCDSL
        Me.GrConLDCDSL.Margin = New System.Windows.Forms.Padding(2)
        Me.GrConLDCDSL.Name = "GrConLDCDSL"
        Me.GrConLDCDSL.Size = New System.Drawing.Size(1102, 152)
        Me.GrConLDCDSL.TabIndex = 260
        Me.GrConLDCDSL.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GrVwLDCDSL, Me.GridView5})
        '
        'GrVwLDCDSL
        '
        Me.GrVwLDCDSL.ColumnPanelRowHeight = 30
        Me.GrVwLDCDSL.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CCDSLCLIENTCODE, Me.CCDSLCLIENTNAME, Me.CCDSLSTATUS, Me.CCDSLSUBSTATUS, Me.CCDSLCUSTOMERCATEGORY, Me.DCDSLACCOUNTOPENINGDATE, Me.CCDSLCDSLBRANCHCODE, Me.CCDSLCDSLFAMILYCODE})
        Me.GrVwLDCDSL.GridControl = Me.GrConLDCDSL
        Me.GrVwLDCDSL.Name = "GrVwLDCDSL"
        Me.GrVwLDCDSL.OptionsDetail.AutoZoomDetail = True
        Me.GrVwLDCDSL.OptionsPrint.AutoWidth = False
        Me.GrVwLDCDSL.OptionsView.ColumnAutoWidth = False
        Me.GrVwLDCDSL.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GrVwLDCDSL.OptionsView.ShowGroupPanel = False
        '
        'CCDSLCLIENTCODE
        '
        Me.CCDSLCLIENTCODE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.CCDSLCLIENTCODE.AppearanceCell.Options.UseFont = True
        Me.CCDSLCLIENTCODE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CCDSLCLIENTCODE.AppearanceHeader.Options.UseFont = True
        Me.CCDSLCLIENTCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CCDSLCLIENTCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCDSLCLIENTCODE.Caption = "Client Code"
        Me.CCDSLCLIENTCODE.FieldName = "CCLIENTCODE"
        Me.CCDSLCLIENTCODE.Name = "CCDSLCLIENTCODE"
        Me.CCDSLCLIENTCODE.Visible = True
        Me.CCDSLCLIENTCODE.VisibleIndex = 0
        Me.CCDSLCLIENTCODE.Width = 100
        '
        'CCDSLCLIENTNAME
        '
        Me.CCDSLCLIENTNAME.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.CCDSLCLIENTNAME.AppearanceCell.Options.UseFont = True
        Me.CCDSLCLIENTNAME.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CCDSLCLIENTNAME.AppearanceHeader.Options.UseFont = True
        Me.CCDSLCLIENTNAME.Caption = "Client Name"
        Me.CCDSLCLIENTNAME.FieldName = "CCLIENTNAME"
        Me.CCDSLCLIENTNAME.Name = "CCDSLCLIENTNAME"
        Me.CCDSLCLIENTNAME.Visible = True
        Me.CCDSLCLIENTNAME.VisibleIndex = 1
        Me.CCDSLCLIENTNAME.Width = 230
        '
        'CCDSLSTATUS
        '
        Me.CCDSLSTATUS.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.CCDSLSTATUS.AppearanceCell.Options.UseFont = True
        Me.CCDSLSTATUS.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CCDSLSTATUS.AppearanceHeader.Options.UseFont = True
        Me.CCDSLSTATUS.AppearanceHeader.Options.UseTextOptions = True
        Me.CCDSLSTATUS.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCDSLSTATUS.Caption = "Status"
        Me.CCDSLSTATUS.FieldName = "CSTATUS"
        Me.CCDSLSTATUS.Name = "CCDSLSTATUS"
        Me.CCDSLSTATUS.Visible = True
        Me.CCDSLSTATUS.VisibleIndex = 2
        Me.CCDSLSTATUS.Width = 123
        '
        'CCDSLSUBSTATUS
        '
        Me.CCDSLSUBSTATUS.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.CCDSLSUBSTATUS.AppearanceCell.Options.UseFont = True
        Me.CCDSLSUBSTATUS.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CCDSLSUBSTATUS.AppearanceHeader.Options.UseFont = True
        Me.CCDSLSUBSTATUS.AppearanceHeader.Options.UseTextOptions = True
        Me.CCDSLSUBSTATUS.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCDSLSUBSTATUS.Caption = "Sub Status"
        Me.CCDSLSUBSTATUS.FieldName = "CSUBSTATUS"
        Me.CCDSLSUBSTATUS.Name = "CCDSLSUBSTATUS"
        Me.CCDSLSUBSTATUS.Visible = True
        Me.CCDSLSUBSTATUS.VisibleIndex = 3
        Me.CCDSLSUBSTATUS.Width = 124
        '
        'CCDSLCUSTOMERCATEGORY
        '
        Me.CCDSLCUSTOMERCATEGORY.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.CCDSLCUSTOMERCATEGORY.AppearanceCell.Options.UseFont = True
        Me.CCDSLCUSTOMERCATEGORY.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CCDSLCUSTOMERCATEGORY.AppearanceHeader.Options.UseFont = True
        Me.CCDSLCUSTOMERCATEGORY.AppearanceHeader.Options.UseTextOptions = True
        Me.CCDSLCUSTOMERCATEGORY.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCDSLCUSTOMERCATEGORY.Caption = "Category"
        Me.CCDSLCUSTOMERCATEGORY.FieldName = "CCUSTOMERCATEGORY"
        Me.CCDSLCUSTOMERCATEGORY.Name = "CCDSLCUSTOMERCATEGORY"
        Me.CCDSLCUSTOMERCATEGORY.Visible = True
        Me.CCDSLCUSTOMERCATEGORY.VisibleIndex = 4
        Me.CCDSLCUSTOMERCATEGORY.Width = 126
        '
        'DCDSLACCOUNTOPENINGDATE
        '
        Me.DCDSLACCOUNTOPENINGDATE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.DCDSLACCOUNTOPENINGDATE.AppearanceCell.Options.UseFont = True
        Me.DCDSLACCOUNTOPENINGDATE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.DCDSLACCOUNTOPENINGDATE.AppearanceHeader.Options.UseFont = True
        Me.DCDSLACCOUNTOPENINGDATE.AppearanceHeader.Options.UseTextOptions = True
        Me.DCDSLACCOUNTOPENINGDATE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.DCDSLACCOUNTOPENINGDATE.Caption = "Opening Date"
        Me.DCDSLACCOUNTOPENINGDATE.FieldName = "DACCOUNTOPENINGDATE"
        Me.DCDSLACCOUNTOPENINGDATE.Name = "DCDSLACCOUNTOPENINGDATE"
        Me.DCDSLACCOUNTOPENINGDATE.Visible = True
        Me.DCDSLACCOUNTOPENINGDATE.VisibleIndex = 5
        Me.DCDSLACCOUNTOPENINGDATE.Width = 123
        '
        'CCDSLCDSLBRANCHCODE
        '
        Me.CCDSLCDSLBRANCHCODE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.CCDSLCDSLBRANCHCODE.AppearanceCell.Options.UseFont = True
        Me.CCDSLCDSLBRANCHCODE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CCDSLCDSLBRANCHCODE.AppearanceHeader.Options.UseFont = True
        Me.CCDSLCDSLBRANCHCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CCDSLCDSLBRANCHCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCDSLCDSLBRANCHCODE.Caption = "Branch"
        Me.CCDSLCDSLBRANCHCODE.FieldName = "CBRANCHCODE"
        Me.CCDSLCDSLBRANCHCODE.Name = "CCDSLCDSLBRANCHCODE"
        Me.CCDSLCDSLBRANCHCODE.Visible = True
        Me.CCDSLCDSLBRANCHCODE.VisibleIndex = 6
        Me.CCDSLCDSLBRANCHCODE.Width = 109
        '
        'CCDSLCDSLFAMILYCODE
        '
        Me.CCDSLCDSLFAMILYCODE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.CCDSLCDSLFAMILYCODE.AppearanceCell.Options.UseFont = True
        Me.CCDSLCDSLFAMILYCODE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CCDSLCDSLFAMILYCODE.AppearanceHeader.Options.UseFont = True
        Me.CCDSLCDSLFAMILYCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CCDSLCDSLFAMILYCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCDSLCDSLFAMILYCODE.Caption = "Family"
        Me.CCDSLCDSLFAMILYCODE.FieldName = "CFAMILYCODE"
        Me.CCDSLCDSLFAMILYCODE.Name = "CCDSLCDSLFAMILYCODE"
        Me.CCDSLCDSLFAMILYCODE.Visible = True
        Me.CCDSLCDSLFAMILYCODE.VisibleIndex = 7
        Me.CCDSLCDSLFAMILYCODE.Width = 137
        '
        'GridView5
        '
        Me.GridView5.GridControl = Me.GrConLDCDSL
        Me.GridView5.Name = "GridView5"
        Me.GridView5.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Never
        '
        'tabNSDL
        '
        Me.tabNSDL.Controls.Add(Me.GrConLDNSDL)
        Me.tabNSDL.Margin = New System.Windows.Forms.Padding(2)
        Me.tabNSDL.Name = "tabNSDL"
        Me.tabNSDL.Size = New System.Drawing.Size(1102, 152)
        Me.tabNSDL.Text = "LD NSDL"
        '
        'GrConLDNSDL
        '
        Me.GrConLDNSDL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrConLDNSDL.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.GrConLDNSDL.Location = New System.Drawing.Point(0, 0)
        Me.GrConLDNSDL.MainView = Me.GrVwLDNSDL
        Me.GrConLDNSDL.Margin = New System.Windows.Forms.Padding(2)
        Me.GrConLDNSDL.Name = "GrConLDNSDL"
        Me.GrConLDNSDL.Size = New System.Drawing.Size(1102, 152)
        Me.GrConLDNSDL.TabIndex = 261
        Me.GrConLDNSDL.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GrVwLDNSDL, Me.GridView4})
        '
        'GrVwLDNSDL
        '
        Me.GrVwLDNSDL.ColumnPanelRowHeight = 30
        Me.GrVwLDNSDL.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CNSDLCLIENTCODE, Me.CNSDLCLIENTNAME, Me.CNSDLSTATUS, Me.CNSDLSUBSTATUS, Me.CNSDLCUSTOMERCATEGORY, Me.DNSDLACCOUNTOPENINGDATE, Me.CNSDLBRANCHCODE, Me.CNSDLFAMILYCODE})
        Me.GrVwLDNSDL.GridControl = Me.GrConLDNSDL
        Me.GrVwLDNSDL.Name = "GrVwLDNSDL"
        Me.GrVwLDNSDL.OptionsDetail.AutoZoomDetail = True
        Me.GrVwLDNSDL.OptionsPrint.AutoWidth = False
        Me.GrVwLDNSDL.OptionsView.ColumnAutoWidth = False
        Me.GrVwLDNSDL.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GrVwLDNSDL.OptionsView.ShowGroupPanel = False
        '
        'CNSDLCLIENTCODE
        '
        Me.CNSDLCLIENTCODE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.CNSDLCLIENTCODE.AppearanceCell.Options.UseFont = True
        Me.CNSDLCLIENTCODE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CNSDLCLIENTCODE.AppearanceHeader.Options.UseFont = True
        Me.CNSDLCLIENTCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CNSDLCLIENTCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CNSDLCLIENTCODE.Caption = "Client Code"
        Me.CNSDLCLIENTCODE.FieldName = "CCLIENTCODE"
        Me.CNSDLCLIENTCODE.Name = "CNSDLCLIENTCODE"
        Me.CNSDLCLIENTCODE.Visible = True
        Me.CNSDLCLIENTCODE.VisibleIndex = 0
        Me.CNSDLCLIENTCODE.Width = 100
        '
        'CNSDLCLIENTNAME
        '
        Me.CNSDLCLIENTNAME.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.CNSDLCLIENTNAME.AppearanceCell.Options.UseFont = True
        Me.CNSDLCLIENTNAME.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CNSDLCLIENTNAME.AppearanceHeader.Options.UseFont = True
        Me.CNSDLCLIENTNAME.Caption = "Client Name"
        Me.CNSDLCLIENTNAME.FieldName = "CCLIENTNAME"
        Me.CNSDLCLIENTNAME.Name = "CNSDLCLIENTNAME"
        Me.CNSDLCLIENTNAME.Visible = True
        Me.CNSDLCLIENTNAME.VisibleIndex = 1
        Me.CNSDLCLIENTNAME.Width = 230
        '
        'CNSDLSTATUS
        '
        Me.CNSDLSTATUS.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.CNSDLSTATUS.AppearanceCell.Options.UseFont = True
        Me.CNSDLSTATUS.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CNSDLSTATUS.AppearanceHeader.Options.UseFont = True
        Me.CNSDLSTATUS.AppearanceHeader.Options.UseTextOptions = True
        Me.CNSDLSTATUS.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CNSDLSTATUS.Caption = "Status"
        Me.CNSDLSTATUS.FieldName = "CSTATUS"
        Me.CNSDLSTATUS.Name = "CNSDLSTATUS"
        Me.CNSDLSTATUS.Visible = True
        Me.CNSDLSTATUS.VisibleIndex = 2
        Me.CNSDLSTATUS.Width = 120
        '
        'CNSDLSUBSTATUS
        '
        Me.CNSDLSUBSTATUS.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.CNSDLSUBSTATUS.AppearanceCell.Options.UseFont = True
        Me.CNSDLSUBSTATUS.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CNSDLSUBSTATUS.AppearanceHeader.Options.UseFont = True
        Me.CNSDLSUBSTATUS.AppearanceHeader.Options.UseTextOptions = True
        Me.CNSDLSUBSTATUS.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CNSDLSUBSTATUS.Caption = "Sub Status"
        Me.CNSDLSUBSTATUS.FieldName = "CSUBSTATUS"
        Me.CNSDLSUBSTATUS.Name = "CNSDLSUBSTATUS"
        Me.CNSDLSUBSTATUS.Visible = True
        Me.CNSDLSUBSTATUS.VisibleIndex = 3
        Me.CNSDLSUBSTATUS.Width = 110
        '
        'CNSDLCUSTOMERCATEGORY
        '
        Me.CNSDLCUSTOMERCATEGORY.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.CNSDLCUSTOMERCATEGORY.AppearanceCell.Options.UseFont = True
        Me.CNSDLCUSTOMERCATEGORY.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CNSDLCUSTOMERCATEGORY.AppearanceHeader.Options.UseFont = True
        Me.CNSDLCUSTOMERCATEGORY.AppearanceHeader.Options.UseTextOptions = True
        Me.CNSDLCUSTOMERCATEGORY.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CNSDLCUSTOMERCATEGORY.Caption = "Category"
        Me.CNSDLCUSTOMERCATEGORY.FieldName = "CCUSTOMERCATEGORY"
        Me.CNSDLCUSTOMERCATEGORY.Name = "CNSDLCUSTOMERCATEGORY"
        Me.CNSDLCUSTOMERCATEGORY.Visible = True
        Me.CNSDLCUSTOMERCATEGORY.VisibleIndex = 4
        Me.CNSDLCUSTOMERCATEGORY.Width = 117
        '
        'DNSDLACCOUNTOPENINGDATE
        '
        Me.DNSDLACCOUNTOPENINGDATE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.DNSDLACCOUNTOPENINGDATE.AppearanceCell.Options.UseFont = True
        Me.DNSDLACCOUNTOPENINGDATE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.DNSDLACCOUNTOPENINGDATE.AppearanceHeader.Options.UseFont = True
        Me.DNSDLACCOUNTOPENINGDATE.AppearanceHeader.Options.UseTextOptions = True
        Me.DNSDLACCOUNTOPENINGDATE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.DNSDLACCOUNTOPENINGDATE.Caption = "Opening Date"
        Me.DNSDLACCOUNTOPENINGDATE.FieldName = "DACCOUNTOPENINGDATE"
        Me.DNSDLACCOUNTOPENINGDATE.Name = "DNSDLACCOUNTOPENINGDATE"
        Me.DNSDLACCOUNTOPENINGDATE.Visible = True
        Me.DNSDLACCOUNTOPENINGDATE.VisibleIndex = 5
        Me.DNSDLACCOUNTOPENINGDATE.Width = 141
        '
        'CNSDLBRANCHCODE
        '
        Me.CNSDLBRANCHCODE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.CNSDLBRANCHCODE.AppearanceCell.Options.UseFont = True
        Me.CNSDLBRANCHCODE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CNSDLBRANCHCODE.AppearanceHeader.Options.UseFont = True
        Me.CNSDLBRANCHCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CNSDLBRANCHCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CNSDLBRANCHCODE.Caption = "Branch"
        Me.CNSDLBRANCHCODE.FieldName = "CBRANCHCODE"
        Me.CNSDLBRANCHCODE.Name = "CNSDLBRANCHCODE"
        Me.CNSDLBRANCHCODE.Visible = True
        Me.CNSDLBRANCHCODE.VisibleIndex = 6
        Me.CNSDLBRANCHCODE.Width = 102
        '
        'CNSDLFAMILYCODE
        '
        Me.CNSDLFAMILYCODE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.CNSDLFAMILYCODE.AppearanceCell.Options.UseFont = True
        Me.CNSDLFAMILYCODE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CNSDLFAMILYCODE.AppearanceHeader.Options.UseFont = True
        Me.CNSDLFAMILYCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CNSDLFAMILYCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CNSDLFAMILYCODE.Caption = "Family"
        Me.CNSDLFAMILYCODE.FieldName = "CFAMILYCODE"
        Me.CNSDLFAMILYCODE.Name = "CNSDLFAMILYCODE"
        Me.CNSDLFAMILYCODE.Visible = True
        Me.CNSDLFAMILYCODE.VisibleIndex = 7
        Me.CNSDLFAMILYCODE.Width = 157
        '
        'GridView4
        '
        Me.GridView4.GridControl = Me.GrConLDNSDL
        Me.GridView4.Name = "GridView4"
        Me.GridView4.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Never
        '
        'lblText2
        '
        Me.lblText2.Location = New System.Drawing.Point(679, 41)
        Me.lblText2.Margin = New System.Windows.Forms.Padding(2)
        Me.lblText2.Name = "lblText2"
        Me.lblText2.Size = New System.Drawing.Size(106, 16)
        Me.lblText2.StyleController = Me.stccLabelController
        Me.lblText2.TabIndex = 260
        Me.lblText2.Text = "Records Verified :"
        '
        'lblText1
        '
        Me.lblText1.Location = New System.Drawing.Point(679, 14)
        Me.lblText1.Margin = New System.Windows.Forms.Padding(2)
        Me.lblText1.Name = "lblText1"
        Me.lblText1.Size = New System.Drawing.Size(144, 16)
        Me.lblText1.StyleController = Me.stccLabelController
        Me.lblText1.TabIndex = 261
        Me.lblText1.Text = "Total Records to Verify :"
        '
        'lblTotalRecordstoVerify
        '
        Me.lblTotalRecordstoVerify.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalRecordstoVerify.Appearance.Options.UseFont = True
        Me.lblTotalRecordstoVerify.Appearance.Options.UseTextOptions = True
        Me.lblTotalRecordstoVerify.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblTotalRecordstoVerify.Location = New System.Drawing.Point(841, 14)
        Me.lblTotalRecordstoVerify.Margin = New System.Windows.Forms.Padding(2)
        Me.lblTotalRecordstoVerify.Name = "lblTotalRecordstoVerify"
        Me.lblTotalRecordstoVerify.Size = New System.Drawing.Size(35, 13)
        Me.lblTotalRecordstoVerify.StyleController = Me.stccLabelController
        Me.lblTotalRecordstoVerify.TabIndex = 264
        Me.lblTotalRecordstoVerify.Text = "xxxxx"
        Me.lblTotalRecordstoVerify.Visible = False
        '
        'lblRecordsVerified
        '
        Me.lblRecordsVerified.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRecordsVerified.Appearance.Options.UseFont = True
        Me.lblRecordsVerified.Appearance.Options.UseTextOptions = True
        Me.lblRecordsVerified.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblRecordsVerified.Location = New System.Drawing.Point(841, 41)
        Me.lblRecordsVerified.Margin = New System.Windows.Forms.Padding(2)
        Me.lblRecordsVerified.Name = "lblRecordsVerified"
        Me.lblRecordsVerified.Size = New System.Drawing.Size(35, 13)
        Me.lblRecordsVerified.StyleController = Me.stccLabelController
        Me.lblRecordsVerified.TabIndex = 265
        Me.lblRecordsVerified.Text = "xxxxx"
        Me.lblRecordsVerified.Visible = False
        '
        'Pnldate
        '
        Me.Pnldate.Controls.Add(Me.ddptodt)
        Me.Pnldate.Controls.Add(Me.ddpfromdt)
        Me.Pnldate.Controls.Add(Me.lblfromdt)
        Me.Pnldate.Controls.Add(Me.lbltodt)
        Me.Pnldate.Location = New System.Drawing.Point(318, 35)
        Me.Pnldate.Margin = New System.Windows.Forms.Padding(2)
        Me.Pnldate.Name = "Pnldate"
        Me.Pnldate.Size = New System.Drawing.Size(350, 27)
        Me.Pnldate.TabIndex = 306
        '
        'ddptodt
        '
        Me.ddptodt.AllowDrop = True
        Me.ddptodt.EditValue = New Date(CType(0, Long))
        Me.ddptodt.EnterMoveNextControl = True
        Me.ddptodt.Location = New System.Drawing.Point(246, 3)
        Me.ddptodt.Margin = New System.Windows.Forms.Padding(2)
        Me.ddptodt.Name = "ddptodt"
        Me.ddptodt.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddptodt.Properties.Appearance.Options.UseFont = True
        Me.ddptodt.Properties.AutoHeight = False
        Me.ddptodt.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddptodt.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddptodt.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.ddptodt.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddptodt.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.ddptodt.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddptodt.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.ddptodt.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddptodt.Size = New System.Drawing.Size(92, 20)
        Me.ddptodt.StyleController = Me.stccTextController
        Me.ddptodt.TabIndex = 306
        '
        'ddpfromdt
        '
        Me.ddpfromdt.AllowDrop = True
        Me.ddpfromdt.EditValue = New Date(CType(0, Long))
        Me.ddpfromdt.EnterMoveNextControl = True
        Me.ddpfromdt.Location = New System.Drawing.Point(76, 3)
        Me.ddpfromdt.Margin = New System.Windows.Forms.Padding(2)
        Me.ddpfromdt.Name = "ddpfromdt"
        Me.ddpfromdt.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddpfromdt.Properties.Appearance.Options.UseFont = True
        Me.ddpfromdt.Properties.AutoHeight = False
        Me.ddpfromdt.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpfromdt.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpfromdt.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.ddpfromdt.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpfromdt.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.ddpfromdt.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpfromdt.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.ddpfromdt.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpfromdt.Size = New System.Drawing.Size(92, 20)
        Me.ddpfromdt.StyleController = Me.stccTextController
        Me.ddpfromdt.TabIndex = 305
        '
        'lblfromdt
        '
        Me.lblfromdt.Location = New System.Drawing.Point(5, 5)
        Me.lblfromdt.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.lblfromdt.Name = "lblfromdt"
        Me.lblfromdt.Size = New System.Drawing.Size(63, 16)
        Me.lblfromdt.StyleController = Me.stccLabelController
        Me.lblfromdt.TabIndex = 303
        Me.lblfromdt.Text = "From Date"
        '
        'lbltodt
        '
        Me.lbltodt.Location = New System.Drawing.Point(181, 5)
        Me.lbltodt.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.lbltodt.Name = "lbltodt"
        Me.lbltodt.Size = New System.Drawing.Size(47, 16)
        Me.lbltodt.StyleController = Me.stccLabelController
        Me.lbltodt.TabIndex = 304
        Me.lbltodt.Text = "To Date"
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.InsertGalleryImage("refresh_16x16.png", "images/actions/refresh_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/refresh_16x16.png"), 0)
        Me.ImageCollectionNew.Images.SetKeyName(0, "refresh_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(1, "saveall_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "findcustomers_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(3, "sendxls_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(4, "cancel_16x16.png")
        '
        'ctxtMaker
        '
        Me.ctxtMaker.Location = New System.Drawing.Point(497, 11)
        Me.ctxtMaker.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtMaker.Name = "ctxtMaker"
        Me.ctxtMaker.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtMaker.Properties.MaxLength = 10
        Me.ctxtMaker.Size = New System.Drawing.Size(171, 22)
        Me.ctxtMaker.StyleController = Me.stccTextController
        Me.ctxtMaker.TabIndex = 308
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(447, 14)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(37, 16)
        Me.LabelControl1.StyleController = Me.stccLabelController
        Me.LabelControl1.TabIndex = 309
        Me.LabelControl1.Text = "Maker"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.PanelControl5)
        Me.PanelControl1.Controls.Add(Me.nchkVerifyAllRecords)
        Me.PanelControl1.Controls.Add(Me.LabelControl1)
        Me.PanelControl1.Controls.Add(Me.lblAccountType)
        Me.PanelControl1.Controls.Add(Me.ctxtMaker)
        Me.PanelControl1.Controls.Add(Me.rdgrprecordtype)
        Me.PanelControl1.Controls.Add(Me.Pnldate)
        Me.PanelControl1.Controls.Add(Me.lblRecordsVerified)
        Me.PanelControl1.Controls.Add(Me.lblTotalRecordstoVerify)
        Me.PanelControl1.Controls.Add(Me.lblText2)
        Me.PanelControl1.Controls.Add(Me.leAcctType)
        Me.PanelControl1.Controls.Add(Me.lblText1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1108, 72)
        Me.PanelControl1.TabIndex = 310
        '
        'PanelControl5
        '
        Me.PanelControl5.Controls.Add(Me.cmdSave)
        Me.PanelControl5.Controls.Add(Me.cmdExit)
        Me.PanelControl5.Controls.Add(Me.cmdExcel)
        Me.PanelControl5.Controls.Add(Me.cmdRefresh)
        Me.PanelControl5.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl5.Location = New System.Drawing.Point(938, 2)
        Me.PanelControl5.Name = "PanelControl5"
        Me.PanelControl5.Size = New System.Drawing.Size(168, 68)
        Me.PanelControl5.TabIndex = 310
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.PanelControl3)
        Me.PanelControl2.Controls.Add(Me.SplitContainerControl1)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl2.Location = New System.Drawing.Point(0, 72)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(1108, 304)
        Me.PanelControl2.TabIndex = 311
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.grConVerifyClient)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl3.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(666, 300)
        Me.PanelControl3.TabIndex = 4
        '
        'grConVerifyClient
        '
        Me.grConVerifyClient.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConVerifyClient.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConVerifyClient.Location = New System.Drawing.Point(2, 2)
        Me.grConVerifyClient.MainView = Me.grVwVerifyClient
        Me.grConVerifyClient.Margin = New System.Windows.Forms.Padding(2)
        Me.grConVerifyClient.Name = "grConVerifyClient"
        Me.grConVerifyClient.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepVerify, Me.RepReject, Me.ReMemoExEdit, Me.repotxtreason})
        Me.grConVerifyClient.Size = New System.Drawing.Size(662, 296)
        Me.grConVerifyClient.TabIndex = 260
        Me.grConVerifyClient.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwVerifyClient, Me.GridView2})
        '
        'grVwVerifyClient
        '
        Me.grVwVerifyClient.ColumnPanelRowHeight = 30
        Me.grVwVerifyClient.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CCLIENTCODE, Me.CCLIENTNAME, Me.NVERIFY, Me.GridColumn1, Me.NREJECT, Me.CREASON, Me.GridColumn4, Me.GridColumn3, Me.GridColumn2, Me.GridColumn6, Me.GridColumn5})
        Me.grVwVerifyClient.GridControl = Me.grConVerifyClient
        Me.grVwVerifyClient.Name = "grVwVerifyClient"
        Me.grVwVerifyClient.OptionsBehavior.AllowIncrementalSearch = True
        Me.grVwVerifyClient.OptionsDetail.AutoZoomDetail = True
        Me.grVwVerifyClient.OptionsMenu.EnableColumnMenu = False
        Me.grVwVerifyClient.OptionsPrint.AutoWidth = False
        Me.grVwVerifyClient.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grVwVerifyClient.OptionsView.ShowGroupPanel = False
        '
        'CCLIENTCODE
        '
        Me.CCLIENTCODE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCLIENTCODE.AppearanceCell.Options.UseFont = True
        Me.CCLIENTCODE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCLIENTCODE.AppearanceHeader.Options.UseFont = True
        Me.CCLIENTCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CCLIENTCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCLIENTCODE.Caption = "Code"
        Me.CCLIENTCODE.FieldName = "CCLIENTCODE"
        Me.CCLIENTCODE.Name = "CCLIENTCODE"
        Me.CCLIENTCODE.OptionsColumn.FixedWidth = True
        Me.CCLIENTCODE.Visible = True
        Me.CCLIENTCODE.VisibleIndex = 0
        Me.CCLIENTCODE.Width = 100
        '
        'CCLIENTNAME
        '
        Me.CCLIENTNAME.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCLIENTNAME.AppearanceCell.Options.UseFont = True
        Me.CCLIENTNAME.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCLIENTNAME.AppearanceHeader.Options.UseFont = True
        Me.CCLIENTNAME.AppearanceHeader.Options.UseTextOptions = True
        Me.CCLIENTNAME.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCLIENTNAME.Caption = "Client Name"
        Me.CCLIENTNAME.FieldName = "CCLIENTNAME"
        Me.CCLIENTNAME.Name = "CCLIENTNAME"
        Me.CCLIENTNAME.OptionsColumn.FixedWidth = True
        Me.CCLIENTNAME.Visible = True
        Me.CCLIENTNAME.VisibleIndex = 1
        Me.CCLIENTNAME.Width = 200
        '
        'NVERIFY
        '
        Me.NVERIFY.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NVERIFY.AppearanceCell.Options.UseFont = True
        Me.NVERIFY.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NVERIFY.AppearanceHeader.Options.UseFont = True
        Me.NVERIFY.AppearanceHeader.Options.UseTextOptions = True
        Me.NVERIFY.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.NVERIFY.Caption = "Verify"
        Me.NVERIFY.ColumnEdit = Me.RepVerify
        Me.NVERIFY.FieldName = "NVERIFY"
        Me.NVERIFY.Name = "NVERIFY"
        Me.NVERIFY.OptionsColumn.FixedWidth = True
        Me.NVERIFY.Visible = True
        Me.NVERIFY.VisibleIndex = 2
        Me.NVERIFY.Width = 82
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
        Me.GridColumn1.Caption = "Status"
        Me.GridColumn1.FieldName = "CSTATUS"
        Me.GridColumn1.Name = "GridColumn1"
        '
        'NREJECT
        '
        Me.NREJECT.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NREJECT.AppearanceCell.Options.UseFont = True
        Me.NREJECT.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NREJECT.AppearanceHeader.Options.UseFont = True
        Me.NREJECT.AppearanceHeader.Options.UseTextOptions = True
        Me.NREJECT.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.NREJECT.Caption = "Reject"
        Me.NREJECT.ColumnEdit = Me.RepReject
        Me.NREJECT.FieldName = "NREJECT"
        Me.NREJECT.Name = "NREJECT"
        Me.NREJECT.OptionsColumn.FixedWidth = True
        Me.NREJECT.OptionsFilter.AllowFilter = False
        Me.NREJECT.Visible = True
        Me.NREJECT.VisibleIndex = 3
        Me.NREJECT.Width = 67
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
        'CREASON
        '
        Me.CREASON.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CREASON.AppearanceCell.Options.UseFont = True
        Me.CREASON.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CREASON.AppearanceHeader.Options.UseFont = True
        Me.CREASON.AppearanceHeader.Options.UseTextOptions = True
        Me.CREASON.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CREASON.Caption = "Reason"
        Me.CREASON.ColumnEdit = Me.repotxtreason
        Me.CREASON.FieldName = "CREASON"
        Me.CREASON.Name = "CREASON"
        Me.CREASON.OptionsColumn.FixedWidth = True
        Me.CREASON.OptionsFilter.AllowFilter = False
        Me.CREASON.Visible = True
        Me.CREASON.VisibleIndex = 4
        Me.CREASON.Width = 109
        '
        'repotxtreason
        '
        Me.repotxtreason.AutoHeight = False
        Me.repotxtreason.Name = "repotxtreason"
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Reason Code"
        Me.GridColumn4.FieldName = "NREASONCODE"
        Me.GridColumn4.Name = "GridColumn4"
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Verify Dt"
        Me.GridColumn3.FieldName = "CVERIFYDATE"
        Me.GridColumn3.Name = "GridColumn3"
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Common Client No."
        Me.GridColumn2.FieldName = "NCOMMONCLIENTNUMBER"
        Me.GridColumn2.Name = "GridColumn2"
        '
        'GridColumn6
        '
        Me.GridColumn6.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn6.AppearanceCell.Options.UseFont = True
        Me.GridColumn6.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn6.AppearanceHeader.Options.UseFont = True
        Me.GridColumn6.Caption = "User ID"
        Me.GridColumn6.FieldName = "CMAKER"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.OptionsColumn.AllowEdit = False
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 5
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Terminal ID"
        Me.GridColumn5.FieldName = "CTERMINALID"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Width = 87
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
        Me.GridView2.GridControl = Me.grConVerifyClient
        Me.GridView2.Name = "GridView2"
        Me.GridView2.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Never
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Right
        Me.SplitContainerControl1.Horizontal = False
        Me.SplitContainerControl1.Location = New System.Drawing.Point(668, 2)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.grpCDSLAccountSignature)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.grpCDSLPOASignature)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(438, 300)
        Me.SplitContainerControl1.SplitterPosition = 156
        Me.SplitContainerControl1.TabIndex = 3
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'grpCDSLAccountSignature
        '
        Me.grpCDSLAccountSignature.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCDSLAccountSignature.Appearance.Options.UseFont = True
        Me.grpCDSLAccountSignature.Appearance.Options.UseTextOptions = True
        Me.grpCDSLAccountSignature.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grpCDSLAccountSignature.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCDSLAccountSignature.AppearanceCaption.Options.UseFont = True
        Me.grpCDSLAccountSignature.Controls.Add(Me.picBonsdlSignature)
        Me.grpCDSLAccountSignature.Controls.Add(Me.picldsignature)
        Me.grpCDSLAccountSignature.Controls.Add(Me.picBocdslSignature)
        Me.grpCDSLAccountSignature.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpCDSLAccountSignature.Location = New System.Drawing.Point(0, 0)
        Me.grpCDSLAccountSignature.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.grpCDSLAccountSignature.Name = "grpCDSLAccountSignature"
        Me.grpCDSLAccountSignature.Size = New System.Drawing.Size(438, 156)
        Me.grpCDSLAccountSignature.TabIndex = 243
        Me.grpCDSLAccountSignature.Text = "CDSL and NSDL Bo Signature"
        '
        'picBonsdlSignature
        '
        Me.picBonsdlSignature.Cursor = System.Windows.Forms.Cursors.Default
        Me.picBonsdlSignature.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picBonsdlSignature.Location = New System.Drawing.Point(147, 21)
        Me.picBonsdlSignature.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.picBonsdlSignature.Name = "picBonsdlSignature"
        Me.picBonsdlSignature.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picBonsdlSignature.Properties.Appearance.Options.UseFont = True
        Me.picBonsdlSignature.Properties.ReadOnly = True
        Me.picBonsdlSignature.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.picBonsdlSignature.Size = New System.Drawing.Size(147, 133)
        Me.picBonsdlSignature.TabIndex = 3
        '
        'picldsignature
        '
        Me.picldsignature.Cursor = System.Windows.Forms.Cursors.Default
        Me.picldsignature.Dock = System.Windows.Forms.DockStyle.Right
        Me.picldsignature.Location = New System.Drawing.Point(294, 21)
        Me.picldsignature.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.picldsignature.Name = "picldsignature"
        Me.picldsignature.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picldsignature.Properties.Appearance.Options.UseFont = True
        Me.picldsignature.Properties.ReadOnly = True
        Me.picldsignature.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.picldsignature.Size = New System.Drawing.Size(142, 133)
        Me.picldsignature.TabIndex = 2
        '
        'picBocdslSignature
        '
        Me.picBocdslSignature.Cursor = System.Windows.Forms.Cursors.Default
        Me.picBocdslSignature.Dock = System.Windows.Forms.DockStyle.Left
        Me.picBocdslSignature.Location = New System.Drawing.Point(2, 21)
        Me.picBocdslSignature.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.picBocdslSignature.Name = "picBocdslSignature"
        Me.picBocdslSignature.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picBocdslSignature.Properties.Appearance.Options.UseFont = True
        Me.picBocdslSignature.Properties.ReadOnly = True
        Me.picBocdslSignature.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.picBocdslSignature.Size = New System.Drawing.Size(145, 133)
        Me.picBocdslSignature.TabIndex = 0
        '
        'grpCDSLPOASignature
        '
        Me.grpCDSLPOASignature.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCDSLPOASignature.Appearance.Options.UseFont = True
        Me.grpCDSLPOASignature.Appearance.Options.UseTextOptions = True
        Me.grpCDSLPOASignature.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grpCDSLPOASignature.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCDSLPOASignature.AppearanceCaption.Options.UseFont = True
        Me.grpCDSLPOASignature.Controls.Add(Me.picCDSLPOASignature)
        Me.grpCDSLPOASignature.Controls.Add(Me.picNsdlPOASignature)
        Me.grpCDSLPOASignature.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpCDSLPOASignature.Location = New System.Drawing.Point(0, 0)
        Me.grpCDSLPOASignature.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.grpCDSLPOASignature.Name = "grpCDSLPOASignature"
        Me.grpCDSLPOASignature.Size = New System.Drawing.Size(438, 139)
        Me.grpCDSLPOASignature.TabIndex = 245
        Me.grpCDSLPOASignature.Text = "CDSL and  NSDL POA Signature"
        '
        'picCDSLPOASignature
        '
        Me.picCDSLPOASignature.Cursor = System.Windows.Forms.Cursors.Default
        Me.picCDSLPOASignature.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picCDSLPOASignature.Location = New System.Drawing.Point(2, 21)
        Me.picCDSLPOASignature.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.picCDSLPOASignature.Name = "picCDSLPOASignature"
        Me.picCDSLPOASignature.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picCDSLPOASignature.Properties.Appearance.Options.UseFont = True
        Me.picCDSLPOASignature.Properties.ReadOnly = True
        Me.picCDSLPOASignature.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.picCDSLPOASignature.Size = New System.Drawing.Size(217, 116)
        Me.picCDSLPOASignature.TabIndex = 2
        '
        'picNsdlPOASignature
        '
        Me.picNsdlPOASignature.Cursor = System.Windows.Forms.Cursors.Default
        Me.picNsdlPOASignature.Dock = System.Windows.Forms.DockStyle.Right
        Me.picNsdlPOASignature.Location = New System.Drawing.Point(219, 21)
        Me.picNsdlPOASignature.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.picNsdlPOASignature.Name = "picNsdlPOASignature"
        Me.picNsdlPOASignature.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picNsdlPOASignature.Properties.Appearance.Options.UseFont = True
        Me.picNsdlPOASignature.Properties.ReadOnly = True
        Me.picNsdlPOASignature.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.picNsdlPOASignature.Size = New System.Drawing.Size(217, 116)
        Me.picNsdlPOASignature.TabIndex = 1
        '
        'Appearance
        '
        Me.Appearance.Options.UseFont = True
        '
        'frmClientVerify
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1108, 557)
        Me.Controls.Add(Me.PanelControl2)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.tabControl)
        Me.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "frmClientVerify"
        Me.Text = "Verify Client Details"
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leAcctType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rdgrprecordtype.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgVeriyClientDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nchkVerifyAllRecords.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccCheckController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabControl.ResumeLayout(False)
        Me.tabLdBackOffice.ResumeLayout(False)
        CType(Me.GrConLDBackOffice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrVwLDBackOffice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabCDSL.ResumeLayout(False)
        CType(Me.GrConLDCDSL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrVwLDCDSL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabNSDL.ResumeLayout(False)
        CType(Me.GrConLDNSDL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrVwLDNSDL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pnldate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pnldate.ResumeLayout(False)
        Me.Pnldate.PerformLayout()
        CType(Me.ddptodt.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddptodt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpfromdt.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpfromdt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtMaker.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl5.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        CType(Me.grConVerifyClient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwVerifyClient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepVerify, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepReject, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repotxtreason, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReMemoExEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.grpCDSLAccountSignature, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCDSLAccountSignature.ResumeLayout(False)
        CType(Me.picBonsdlSignature.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picldsignature.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBocdslSignature.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpCDSLPOASignature, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCDSLPOASignature.ResumeLayout(False)
        CType(Me.picCDSLPOASignature.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNsdlPOASignature.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
