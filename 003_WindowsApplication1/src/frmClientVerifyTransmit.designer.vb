Partial Class frmClientVerifyTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClientVerifyTransmit))
        Dim GridLevelNode23 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Dim GridLevelNode24 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Me.RepositoryTransmit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.Pnldate = New DevExpress.XtraEditors.PanelControl()
        Me.ddptodt = New DevExpress.XtraEditors.DateEdit()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.ddpfromdt = New DevExpress.XtraEditors.DateEdit()
        Me.lblfromdt = New DevExpress.XtraEditors.LabelControl()
        Me.lbltodt = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtMaker = New DevExpress.XtraEditors.TextEdit()
        Me.lblRecordsVerified = New DevExpress.XtraEditors.LabelControl()
        Me.lblTotalRecordstoVerify = New DevExpress.XtraEditors.LabelControl()
        Me.lblText1 = New DevExpress.XtraEditors.LabelControl()
        Me.lblText2 = New DevExpress.XtraEditors.LabelControl()
        Me.nchkVerifyAllRecords = New DevExpress.XtraEditors.CheckEdit()
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdExcel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.grpCDSLAccountSignature = New DevExpress.XtraEditors.GroupControl()
        Me.picBonsdlSignature = New DevExpress.XtraEditors.PictureEdit()
        Me.picldsignature = New DevExpress.XtraEditors.PictureEdit()
        Me.picBocdslSignature = New DevExpress.XtraEditors.PictureEdit()
        Me.picNsdlPOASignature = New DevExpress.XtraEditors.PictureEdit()
        Me.grpCDSLPOASignature = New DevExpress.XtraEditors.GroupControl()
        Me.picCDSLPOASignature = New DevExpress.XtraEditors.PictureEdit()
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.imgVeriyClientDetails = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.lbloption = New DevExpress.XtraEditors.LabelControl()
        Me.leOption = New DevExpress.XtraEditors.LookUpEdit()
        Me.grConVerifyClient = New DevExpress.XtraGrid.GridControl()
        Me.grVwVerifyClient = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CCLIENTCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCLIENTNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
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
        Me.accounttype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.naccounttype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.BRANCHCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CREGIONALCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Tdate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Sucess = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CMERGECLIENTCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NTRANSMIT = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepTransmitUnverify = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.ReMemoExEdit = New DevExpress.XtraEditors.Repository.RepositoryItemMemoExEdit()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.GrConLDBackOffice = New DevExpress.XtraGrid.GridControl()
        Me.GrVwLDBackOffice = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CLDCLIENTCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CTERMINALID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CBRANCHCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CFAMILYCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CSUBCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NCOMMONCLIENTNUMBER = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CMAKER = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.GrConLDCDSL = New DevExpress.XtraGrid.GridControl()
        Me.GrVwLDCDSL = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CCDSLCLIENTCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCDSLSTATUS = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCDSLSUBSTATUS = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCDSLCUSTOMERCATEGORY = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DCDSLACCOUNTOPENINGDATE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCDSLCDSLBRANCHCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCDSLCDSLFAMILYCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView5 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.XtraTabPage3 = New DevExpress.XtraTab.XtraTabPage()
        Me.GrConLDNSDL = New DevExpress.XtraGrid.GridControl()
        Me.GrVwLDNSDL = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CNSDLCLIENTCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CNSDLSTATUS = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CNSDLSUBSTATUS = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CNSDLCUSTOMERCATEGORY = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DNSDLACCOUNTOPENINGDATE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CNSDLBRANCHCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CNSDLFAMILYCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView4 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.btnsendemail = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdImportClientList = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl6 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl5 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.btnverifyPAN = New DevExpress.XtraEditors.SimpleButton()
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.RepositoryTransmit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pnldate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pnldate.SuspendLayout()
        CType(Me.ddptodt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddptodt.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpfromdt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpfromdt.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtMaker.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nchkVerifyAllRecords.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpCDSLAccountSignature, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCDSLAccountSignature.SuspendLayout()
        CType(Me.picBonsdlSignature.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picldsignature.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBocdslSignature.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNsdlPOASignature.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpCDSLPOASignature, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCDSLPOASignature.SuspendLayout()
        CType(Me.picCDSLPOASignature.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgVeriyClientDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leOption.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConVerifyClient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwVerifyClient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepVerify, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepReject, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repotxtreason, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepTransmitUnverify, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReMemoExEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.XtraTabPage1.SuspendLayout()
        CType(Me.GrConLDBackOffice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrVwLDBackOffice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage2.SuspendLayout()
        CType(Me.GrConLDCDSL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrVwLDCDSL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage3.SuspendLayout()
        CType(Me.GrConLDNSDL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrVwLDNSDL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PanelControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl6.SuspendLayout()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl5.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1.Panel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.Panel1.SuspendLayout()
        CType(Me.SplitContainerControl1.Panel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.Panel2.SuspendLayout()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        Me.SuspendLayout()
        '
        'RepositoryTransmit
        '
        Me.RepositoryTransmit.AutoHeight = False
        Me.RepositoryTransmit.Caption = "Check"
        Me.RepositoryTransmit.Name = "RepositoryTransmit"
        Me.RepositoryTransmit.ValueChecked = 1
        Me.RepositoryTransmit.ValueGrayed = 0
        Me.RepositoryTransmit.ValueUnchecked = 0
        '
        'Pnldate
        '
        Me.Pnldate.Controls.Add(Me.ddptodt)
        Me.Pnldate.Controls.Add(Me.ddpfromdt)
        Me.Pnldate.Controls.Add(Me.lblfromdt)
        Me.Pnldate.Controls.Add(Me.lbltodt)
        Me.Pnldate.Location = New System.Drawing.Point(465, 7)
        Me.Pnldate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Pnldate.Name = "Pnldate"
        Me.Pnldate.Size = New System.Drawing.Size(378, 37)
        Me.Pnldate.TabIndex = 308
        Me.Pnldate.Visible = False
        '
        'ddptodt
        '
        Me.ddptodt.AllowDrop = True
        Me.ddptodt.EditValue = New Date(CType(0, Long))
        Me.ddptodt.EnterMoveNextControl = True
        Me.ddptodt.Location = New System.Drawing.Point(263, 8)
        Me.ddptodt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddptodt.Name = "ddptodt"
        Me.ddptodt.Properties.AutoHeight = False
        Me.ddptodt.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddptodt.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddptodt.Properties.DisplayFormat.FormatString = "dd/MMM/yyyy"
        Me.ddptodt.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddptodt.Properties.EditFormat.FormatString = "dd/MMM/yyyy"
        Me.ddptodt.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddptodt.Properties.Mask.EditMask = "dd/MMM/yyyy"
        Me.ddptodt.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddptodt.Size = New System.Drawing.Size(105, 23)
        Me.ddptodt.StyleController = Me.stccLabelController
        Me.ddptodt.TabIndex = 306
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
        'ddpfromdt
        '
        Me.ddpfromdt.AllowDrop = True
        Me.ddpfromdt.EditValue = New Date(CType(0, Long))
        Me.ddpfromdt.EnterMoveNextControl = True
        Me.ddpfromdt.Location = New System.Drawing.Point(88, 8)
        Me.ddpfromdt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddpfromdt.Name = "ddpfromdt"
        Me.ddpfromdt.Properties.AutoHeight = False
        Me.ddpfromdt.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpfromdt.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpfromdt.Properties.DisplayFormat.FormatString = "dd/MMM/yyyy"
        Me.ddpfromdt.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpfromdt.Properties.EditFormat.FormatString = "dd/MMM/yyyy"
        Me.ddpfromdt.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpfromdt.Properties.Mask.EditMask = "dd/MMM/yyyy"
        Me.ddpfromdt.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpfromdt.Size = New System.Drawing.Size(105, 23)
        Me.ddpfromdt.StyleController = Me.stccLabelController
        Me.ddpfromdt.TabIndex = 305
        '
        'lblfromdt
        '
        Me.lblfromdt.Location = New System.Drawing.Point(9, 11)
        Me.lblfromdt.Name = "lblfromdt"
        Me.lblfromdt.Size = New System.Drawing.Size(63, 16)
        Me.lblfromdt.StyleController = Me.stccLabelController
        Me.lblfromdt.TabIndex = 303
        Me.lblfromdt.Text = "From Date"
        '
        'lbltodt
        '
        Me.lbltodt.Location = New System.Drawing.Point(199, 11)
        Me.lbltodt.Name = "lbltodt"
        Me.lbltodt.Size = New System.Drawing.Size(47, 16)
        Me.lbltodt.StyleController = Me.stccLabelController
        Me.lbltodt.TabIndex = 304
        Me.lbltodt.Text = "To Date"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(301, 10)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(37, 16)
        Me.LabelControl1.StyleController = Me.stccLabelController
        Me.LabelControl1.TabIndex = 317
        Me.LabelControl1.Text = "Maker"
        '
        'ctxtMaker
        '
        Me.ctxtMaker.Location = New System.Drawing.Point(344, 7)
        Me.ctxtMaker.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtMaker.Name = "ctxtMaker"
        Me.ctxtMaker.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtMaker.Properties.MaxLength = 10
        Me.ctxtMaker.Size = New System.Drawing.Size(97, 22)
        Me.ctxtMaker.StyleController = Me.stccLabelController
        Me.ctxtMaker.TabIndex = 316
        '
        'lblRecordsVerified
        '
        Me.lblRecordsVerified.Appearance.Options.UseTextOptions = True
        Me.lblRecordsVerified.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblRecordsVerified.Location = New System.Drawing.Point(385, 11)
        Me.lblRecordsVerified.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblRecordsVerified.Name = "lblRecordsVerified"
        Me.lblRecordsVerified.Size = New System.Drawing.Size(35, 16)
        Me.lblRecordsVerified.StyleController = Me.stccLabelController
        Me.lblRecordsVerified.TabIndex = 315
        Me.lblRecordsVerified.Text = "Count"
        Me.lblRecordsVerified.Visible = False
        '
        'lblTotalRecordstoVerify
        '
        Me.lblTotalRecordstoVerify.Appearance.Options.UseTextOptions = True
        Me.lblTotalRecordstoVerify.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblTotalRecordstoVerify.Location = New System.Drawing.Point(189, 11)
        Me.lblTotalRecordstoVerify.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblTotalRecordstoVerify.Name = "lblTotalRecordstoVerify"
        Me.lblTotalRecordstoVerify.Size = New System.Drawing.Size(35, 16)
        Me.lblTotalRecordstoVerify.StyleController = Me.stccLabelController
        Me.lblTotalRecordstoVerify.TabIndex = 314
        Me.lblTotalRecordstoVerify.Text = "Count"
        Me.lblTotalRecordstoVerify.Visible = False
        '
        'lblText1
        '
        Me.lblText1.Location = New System.Drawing.Point(8, 11)
        Me.lblText1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblText1.Name = "lblText1"
        Me.lblText1.Size = New System.Drawing.Size(144, 16)
        Me.lblText1.StyleController = Me.stccLabelController
        Me.lblText1.TabIndex = 313
        Me.lblText1.Text = "Total Records to Verify : "
        '
        'lblText2
        '
        Me.lblText2.Location = New System.Drawing.Point(246, 11)
        Me.lblText2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblText2.Name = "lblText2"
        Me.lblText2.Size = New System.Drawing.Size(106, 16)
        Me.lblText2.StyleController = Me.stccLabelController
        Me.lblText2.TabIndex = 312
        Me.lblText2.Text = "Records Verified : "
        '
        'nchkVerifyAllRecords
        '
        Me.nchkVerifyAllRecords.Location = New System.Drawing.Point(6, 9)
        Me.nchkVerifyAllRecords.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.nchkVerifyAllRecords.Name = "nchkVerifyAllRecords"
        Me.nchkVerifyAllRecords.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.nchkVerifyAllRecords.Properties.Appearance.Options.UseBackColor = True
        Me.nchkVerifyAllRecords.Properties.Caption = "Max of Verify"
        Me.nchkVerifyAllRecords.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.nchkVerifyAllRecords.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.nchkVerifyAllRecords.Size = New System.Drawing.Size(131, 20)
        Me.nchkVerifyAllRecords.StyleController = Me.stccLabelController
        Me.nchkVerifyAllRecords.TabIndex = 319
        Me.nchkVerifyAllRecords.Tag = ""
        '
        'cmdExit
        '
        Me.cmdExit.ImageOptions.Image = CType(resources.GetObject("cmdExit.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdExit.ImageOptions.ImageIndex = 4
        Me.cmdExit.Location = New System.Drawing.Point(130, 5)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(37, 30)
        Me.cmdExit.TabIndex = 323
        Me.cmdExit.ToolTip = "Exit"
        '
        'cmdExcel
        '
        Me.cmdExcel.ImageOptions.Image = CType(resources.GetObject("cmdExcel.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdExcel.ImageOptions.ImageIndex = 3
        Me.cmdExcel.Location = New System.Drawing.Point(170, 4)
        Me.cmdExcel.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(37, 30)
        Me.cmdExcel.TabIndex = 322
        Me.cmdExcel.ToolTip = "Export To Excel"
        '
        'cmdSave
        '
        Me.cmdSave.ImageOptions.Image = CType(resources.GetObject("cmdSave.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdSave.ImageOptions.ImageIndex = 1
        Me.cmdSave.Location = New System.Drawing.Point(88, 5)
        Me.cmdSave.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(37, 30)
        Me.cmdSave.TabIndex = 321
        Me.cmdSave.ToolTip = "Save"
        '
        'cmdRefresh
        '
        Me.cmdRefresh.ImageOptions.Image = CType(resources.GetObject("cmdRefresh.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdRefresh.ImageOptions.ImageIndex = 0
        Me.cmdRefresh.Location = New System.Drawing.Point(5, 5)
        Me.cmdRefresh.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(39, 30)
        Me.cmdRefresh.TabIndex = 320
        Me.cmdRefresh.ToolTip = "Refresh"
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
        Me.grpCDSLAccountSignature.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpCDSLAccountSignature.Location = New System.Drawing.Point(0, 0)
        Me.grpCDSLAccountSignature.Margin = New System.Windows.Forms.Padding(4)
        Me.grpCDSLAccountSignature.Name = "grpCDSLAccountSignature"
        Me.grpCDSLAccountSignature.Size = New System.Drawing.Size(402, 141)
        Me.grpCDSLAccountSignature.TabIndex = 325
        Me.grpCDSLAccountSignature.Text = "Operational Signature"
        '
        'picBonsdlSignature
        '
        Me.picBonsdlSignature.Cursor = System.Windows.Forms.Cursors.Default
        Me.picBonsdlSignature.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picBonsdlSignature.Location = New System.Drawing.Point(160, 23)
        Me.picBonsdlSignature.Name = "picBonsdlSignature"
        Me.picBonsdlSignature.Properties.ReadOnly = True
        Me.picBonsdlSignature.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.picBonsdlSignature.Size = New System.Drawing.Size(113, 116)
        Me.picBonsdlSignature.TabIndex = 3
        '
        'picldsignature
        '
        Me.picldsignature.Cursor = System.Windows.Forms.Cursors.Default
        Me.picldsignature.Dock = System.Windows.Forms.DockStyle.Right
        Me.picldsignature.Location = New System.Drawing.Point(273, 23)
        Me.picldsignature.Name = "picldsignature"
        Me.picldsignature.Properties.ReadOnly = True
        Me.picldsignature.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.picldsignature.Size = New System.Drawing.Size(127, 116)
        Me.picldsignature.TabIndex = 2
        '
        'picBocdslSignature
        '
        Me.picBocdslSignature.Cursor = System.Windows.Forms.Cursors.Default
        Me.picBocdslSignature.Dock = System.Windows.Forms.DockStyle.Left
        Me.picBocdslSignature.Location = New System.Drawing.Point(2, 23)
        Me.picBocdslSignature.Name = "picBocdslSignature"
        Me.picBocdslSignature.Properties.ReadOnly = True
        Me.picBocdslSignature.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.picBocdslSignature.Size = New System.Drawing.Size(158, 116)
        Me.picBocdslSignature.TabIndex = 0
        '
        'picNsdlPOASignature
        '
        Me.picNsdlPOASignature.Cursor = System.Windows.Forms.Cursors.Default
        Me.picNsdlPOASignature.Dock = System.Windows.Forms.DockStyle.Right
        Me.picNsdlPOASignature.Location = New System.Drawing.Point(190, 23)
        Me.picNsdlPOASignature.Name = "picNsdlPOASignature"
        Me.picNsdlPOASignature.Properties.ReadOnly = True
        Me.picNsdlPOASignature.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.picNsdlPOASignature.Size = New System.Drawing.Size(210, 92)
        Me.picNsdlPOASignature.TabIndex = 1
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
        Me.grpCDSLPOASignature.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpCDSLPOASignature.Location = New System.Drawing.Point(0, 0)
        Me.grpCDSLPOASignature.Margin = New System.Windows.Forms.Padding(4)
        Me.grpCDSLPOASignature.Name = "grpCDSLPOASignature"
        Me.grpCDSLPOASignature.Size = New System.Drawing.Size(402, 117)
        Me.grpCDSLPOASignature.TabIndex = 326
        Me.grpCDSLPOASignature.Text = "Authority Signature"
        '
        'picCDSLPOASignature
        '
        Me.picCDSLPOASignature.Cursor = System.Windows.Forms.Cursors.Default
        Me.picCDSLPOASignature.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picCDSLPOASignature.Location = New System.Drawing.Point(2, 23)
        Me.picCDSLPOASignature.Name = "picCDSLPOASignature"
        Me.picCDSLPOASignature.Properties.ReadOnly = True
        Me.picCDSLPOASignature.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.picCDSLPOASignature.Size = New System.Drawing.Size(188, 92)
        Me.picCDSLPOASignature.TabIndex = 2
        '
        'DxErrorProvider
        '
        Me.DxErrorProvider.ContainerControl = Me
        '
        'DxValidationProvider
        '
        Me.DxValidationProvider.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Auto
        '
        'imgVeriyClientDetails
        '
        Me.imgVeriyClientDetails.ImageSize = New System.Drawing.Size(24, 24)
        Me.imgVeriyClientDetails.ImageStream = CType(resources.GetObject("imgVeriyClientDetails.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgVeriyClientDetails.Images.SetKeyName(0, "Refresh.bmp")
        Me.imgVeriyClientDetails.Images.SetKeyName(1, "Save.bmp")
        Me.imgVeriyClientDetails.Images.SetKeyName(2, "printer.png")
        Me.imgVeriyClientDetails.Images.SetKeyName(3, "Excel.bmp")
        Me.imgVeriyClientDetails.Images.SetKeyName(4, "Exit.bmp")
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.InsertGalleryImage("state_task_16x16.png", "images/tasks/state_task_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/tasks/state_task_16x16.png"), 0)
        Me.ImageCollectionNew.Images.SetKeyName(0, "state_task_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(1, "Save.bmp")
        Me.ImageCollectionNew.Images.SetKeyName(2, "Exit.bmp")
        Me.ImageCollectionNew.Images.SetKeyName(3, "print_16x16.gif")
        Me.ImageCollectionNew.Images.SetKeyName(4, "Excel.bmp")
        '
        'lbloption
        '
        Me.lbloption.Location = New System.Drawing.Point(145, 10)
        Me.lbloption.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lbloption.Name = "lbloption"
        Me.lbloption.Size = New System.Drawing.Size(41, 16)
        Me.lbloption.StyleController = Me.stccLabelController
        Me.lbloption.TabIndex = 332
        Me.lbloption.Text = "Option:"
        '
        'leOption
        '
        Me.leOption.Location = New System.Drawing.Point(196, 7)
        Me.leOption.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leOption.Name = "leOption"
        Me.leOption.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.leOption.Properties.Appearance.Options.UseBackColor = True
        Me.leOption.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leOption.Properties.NullText = ""
        Me.leOption.Size = New System.Drawing.Size(99, 22)
        Me.leOption.StyleController = Me.stccLabelController
        Me.leOption.TabIndex = 333
        '
        'grConVerifyClient
        '
        Me.grConVerifyClient.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConVerifyClient.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConVerifyClient.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.grConVerifyClient.Location = New System.Drawing.Point(2, 2)
        Me.grConVerifyClient.MainView = Me.grVwVerifyClient
        Me.grConVerifyClient.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConVerifyClient.Name = "grConVerifyClient"
        Me.grConVerifyClient.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepVerify, Me.RepReject, Me.ReMemoExEdit, Me.repotxtreason, Me.RepTransmitUnverify})
        Me.grConVerifyClient.Size = New System.Drawing.Size(818, 268)
        Me.grConVerifyClient.TabIndex = 334
        Me.grConVerifyClient.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwVerifyClient, Me.GridView2})
        '
        'grVwVerifyClient
        '
        Me.grVwVerifyClient.ColumnPanelRowHeight = 30
        Me.grVwVerifyClient.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CCLIENTCODE, Me.CCLIENTNAME, Me.GridColumn5, Me.NVERIFY, Me.GridColumn1, Me.NREJECT, Me.CREASON, Me.GridColumn4, Me.GridColumn3, Me.GridColumn2, Me.GridColumn16, Me.accounttype, Me.naccounttype, Me.GridColumn10, Me.BRANCHCODE, Me.CREGIONALCODE, Me.Tdate, Me.Sucess, Me.GridColumn14, Me.GridColumn15, Me.CMERGECLIENTCODE, Me.NTRANSMIT})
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
        Me.CCLIENTCODE.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCLIENTCODE.AppearanceCell.Options.UseFont = True
        Me.CCLIENTCODE.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.CCLIENTNAME.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCLIENTNAME.AppearanceCell.Options.UseFont = True
        Me.CCLIENTNAME.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCLIENTNAME.AppearanceHeader.Options.UseFont = True
        Me.CCLIENTNAME.AppearanceHeader.Options.UseTextOptions = True
        Me.CCLIENTNAME.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCLIENTNAME.Caption = "Name"
        Me.CCLIENTNAME.FieldName = "CCLIENTNAME"
        Me.CCLIENTNAME.Name = "CCLIENTNAME"
        Me.CCLIENTNAME.OptionsColumn.FixedWidth = True
        Me.CCLIENTNAME.Visible = True
        Me.CCLIENTNAME.VisibleIndex = 1
        Me.CCLIENTNAME.Width = 223
        '
        'GridColumn5
        '
        Me.GridColumn5.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.2!)
        Me.GridColumn5.AppearanceCell.Options.UseFont = True
        Me.GridColumn5.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.GridColumn5.AppearanceHeader.Options.UseFont = True
        Me.GridColumn5.Caption = "Pan No."
        Me.GridColumn5.FieldName = "CTERMINALID"
        Me.GridColumn5.Name = "Nelloment"
        Me.GridColumn5.OptionsColumn.FixedWidth = True
        Me.GridColumn5.Width = 100
        '
        'NVERIFY
        '
        Me.NVERIFY.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NVERIFY.AppearanceCell.Options.UseFont = True
        Me.NVERIFY.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NVERIFY.AppearanceHeader.Options.UseFont = True
        Me.NVERIFY.AppearanceHeader.Options.UseTextOptions = True
        Me.NVERIFY.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.NVERIFY.Caption = "Select"
        Me.NVERIFY.ColumnEdit = Me.RepVerify
        Me.NVERIFY.FieldName = "NVERIFY"
        Me.NVERIFY.Name = "NVERIFY"
        Me.NVERIFY.OptionsColumn.FixedWidth = True
        Me.NVERIFY.Width = 82
        '
        'RepVerify
        '
        Me.RepVerify.AutoHeight = False
        Me.RepVerify.Caption = "Check"
        Me.RepVerify.Name = "RepVerify"
        Me.RepVerify.ValueChecked = CType(1, Decimal)
        Me.RepVerify.ValueGrayed = CType(0, Decimal)
        Me.RepVerify.ValueUnchecked = CType(0, Decimal)
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.2!)
        Me.GridColumn1.AppearanceCell.Options.UseFont = True
        Me.GridColumn1.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.GridColumn1.AppearanceHeader.Options.UseFont = True
        Me.GridColumn1.Caption = "Status"
        Me.GridColumn1.FieldName = "CSTATUSCODE"
        Me.GridColumn1.Name = "NEDIT"
        Me.GridColumn1.Width = 44
        '
        'NREJECT
        '
        Me.NREJECT.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.2!)
        Me.NREJECT.AppearanceCell.Options.UseFont = True
        Me.NREJECT.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NREJECT.AppearanceHeader.Options.UseFont = True
        Me.NREJECT.AppearanceHeader.Options.UseTextOptions = True
        Me.NREJECT.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.NREJECT.Caption = "Reject"
        Me.NREJECT.ColumnEdit = Me.RepReject
        Me.NREJECT.FieldName = "NREJECT"
        Me.NREJECT.Name = "NREJECT"
        Me.NREJECT.OptionsColumn.FixedWidth = True
        Me.NREJECT.Width = 67
        '
        'RepReject
        '
        Me.RepReject.AutoHeight = False
        Me.RepReject.Caption = "Check"
        Me.RepReject.Name = "RepReject"
        Me.RepReject.ValueChecked = CType(1, Decimal)
        Me.RepReject.ValueGrayed = CType(0, Decimal)
        Me.RepReject.ValueUnchecked = CType(0, Decimal)
        '
        'CREASON
        '
        Me.CREASON.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CREASON.AppearanceCell.Options.UseFont = True
        Me.CREASON.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CREASON.AppearanceHeader.Options.UseFont = True
        Me.CREASON.AppearanceHeader.Options.UseTextOptions = True
        Me.CREASON.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CREASON.Caption = "Reason"
        Me.CREASON.ColumnEdit = Me.repotxtreason
        Me.CREASON.FieldName = "CREASON"
        Me.CREASON.Name = "CREASON"
        Me.CREASON.OptionsColumn.FixedWidth = True
        Me.CREASON.Width = 109
        '
        'repotxtreason
        '
        Me.repotxtreason.AutoHeight = False
        Me.repotxtreason.MaxLength = 500
        Me.repotxtreason.Name = "repotxtreason"
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.2!)
        Me.GridColumn4.AppearanceCell.Options.UseFont = True
        Me.GridColumn4.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.GridColumn4.AppearanceHeader.Options.UseFont = True
        Me.GridColumn4.Caption = "E-Mail 1"
        Me.GridColumn4.FieldName = "CEMAIL"
        Me.GridColumn4.Name = "CEMAIL"
        Me.GridColumn4.Width = 57
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.2!)
        Me.GridColumn3.AppearanceCell.Options.UseFont = True
        Me.GridColumn3.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.GridColumn3.AppearanceHeader.Options.UseFont = True
        Me.GridColumn3.Caption = "Email 2"
        Me.GridColumn3.FieldName = "CREASONPTE"
        Me.GridColumn3.Name = "CREASONPTE"
        Me.GridColumn3.Width = 20
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.2!)
        Me.GridColumn2.AppearanceCell.Options.UseFont = True
        Me.GridColumn2.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.GridColumn2.AppearanceHeader.Options.UseFont = True
        Me.GridColumn2.Caption = "Cdsl NO"
        Me.GridColumn2.FieldName = "NCOMMONCLIENTNUMBER"
        Me.GridColumn2.Name = "CCLIENTNO"
        Me.GridColumn2.Width = 20
        '
        'accounttype
        '
        Me.accounttype.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.2!)
        Me.accounttype.AppearanceCell.Options.UseFont = True
        Me.accounttype.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.accounttype.AppearanceHeader.Options.UseFont = True
        Me.accounttype.AppearanceHeader.Options.UseTextOptions = True
        Me.accounttype.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.accounttype.Caption = "Authorized Status"
        Me.accounttype.FieldName = "CCLIENTAUTHORIZEDSTATUS"
        Me.accounttype.Name = "accounttype"
        Me.accounttype.OptionsColumn.AllowEdit = False
        Me.accounttype.OptionsColumn.FixedWidth = True
        Me.accounttype.Width = 97
        '
        'naccounttype
        '
        Me.naccounttype.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.2!)
        Me.naccounttype.AppearanceCell.Options.UseFont = True
        Me.naccounttype.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.naccounttype.AppearanceHeader.Options.UseFont = True
        Me.naccounttype.Caption = "naccounttype"
        Me.naccounttype.FieldName = "CACCOUNTNO"
        Me.naccounttype.Name = "naccounttype"
        Me.naccounttype.Width = 20
        '
        'GridColumn10
        '
        Me.GridColumn10.Caption = "Termial Id"
        Me.GridColumn10.FieldName = "CMAKER"
        Me.GridColumn10.Name = "CTERMINALID"
        Me.GridColumn10.OptionsColumn.AllowEdit = False
        Me.GridColumn10.OptionsColumn.FixedWidth = True
        '
        'BRANCHCODE
        '
        Me.BRANCHCODE.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BRANCHCODE.AppearanceCell.Options.UseFont = True
        Me.BRANCHCODE.Caption = "Branch"
        Me.BRANCHCODE.FieldName = "CBRANCHCODE"
        Me.BRANCHCODE.Name = "CBRANCH"
        Me.BRANCHCODE.OptionsColumn.AllowEdit = False
        Me.BRANCHCODE.OptionsColumn.FixedWidth = True
        '
        'CREGIONALCODE
        '
        Me.CREGIONALCODE.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CREGIONALCODE.AppearanceCell.Options.UseFont = True
        Me.CREGIONALCODE.Caption = "Region"
        Me.CREGIONALCODE.FieldName = "RegionCode"
        Me.CREGIONALCODE.Name = "RegionCode"
        Me.CREGIONALCODE.OptionsColumn.AllowEdit = False
        Me.CREGIONALCODE.OptionsColumn.FixedWidth = True
        '
        'Tdate
        '
        Me.Tdate.Caption = "trdate"
        Me.Tdate.FieldName = "Ntransmit"
        Me.Tdate.Name = "Tdate"
        '
        'Sucess
        '
        Me.Sucess.Caption = "Sucess"
        Me.Sucess.Name = "Sucess"
        '
        'GridColumn14
        '
        Me.GridColumn14.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn14.AppearanceCell.Options.UseFont = True
        Me.GridColumn14.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn14.AppearanceHeader.Options.UseFont = True
        Me.GridColumn14.Caption = "Maker ID"
        Me.GridColumn14.FieldName = "CMAKERID"
        Me.GridColumn14.Name = "Makerid"
        Me.GridColumn14.OptionsColumn.AllowEdit = False
        Me.GridColumn14.OptionsColumn.FixedWidth = True
        '
        'GridColumn15
        '
        Me.GridColumn15.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn15.AppearanceCell.Options.UseFont = True
        Me.GridColumn15.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn15.AppearanceHeader.Options.UseFont = True
        Me.GridColumn15.Caption = "Maker Date"
        Me.GridColumn15.FieldName = "DMAKERDATE"
        Me.GridColumn15.Name = "MakerDt"
        Me.GridColumn15.OptionsColumn.AllowEdit = False
        Me.GridColumn15.OptionsColumn.FixedWidth = True
        '
        'CMERGECLIENTCODE
        '
        Me.CMERGECLIENTCODE.Caption = "Merge Code"
        Me.CMERGECLIENTCODE.FieldName = "CMERGECLIENTCODE"
        Me.CMERGECLIENTCODE.Name = "CMERGECLIENTCODE"
        Me.CMERGECLIENTCODE.OptionsColumn.FixedWidth = True
        Me.CMERGECLIENTCODE.Visible = True
        Me.CMERGECLIENTCODE.VisibleIndex = 2
        '
        'NTRANSMIT
        '
        Me.NTRANSMIT.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.2!)
        Me.NTRANSMIT.AppearanceCell.Options.UseFont = True
        Me.NTRANSMIT.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.NTRANSMIT.AppearanceHeader.Options.UseFont = True
        Me.NTRANSMIT.AppearanceHeader.Options.UseTextOptions = True
        Me.NTRANSMIT.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.NTRANSMIT.Caption = "Transmit"
        Me.NTRANSMIT.ColumnEdit = Me.RepTransmitUnverify
        Me.NTRANSMIT.FieldName = "NTRANSMIT"
        Me.NTRANSMIT.Name = "NTRANSMIT"
        Me.NTRANSMIT.OptionsColumn.FixedWidth = True
        Me.NTRANSMIT.Width = 80
        '
        'RepTransmitUnverify
        '
        Me.RepTransmitUnverify.AutoHeight = False
        Me.RepTransmitUnverify.Caption = "Check"
        Me.RepTransmitUnverify.Name = "RepTransmitUnverify"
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
        'XtraTabControl1
        '
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.XtraTabControl1.Location = New System.Drawing.Point(0, 362)
        Me.XtraTabControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPage1
        Me.XtraTabControl1.Size = New System.Drawing.Size(1228, 205)
        Me.XtraTabControl1.TabIndex = 335
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1, Me.XtraTabPage2, Me.XtraTabPage3})
        '
        'XtraTabPage1
        '
        Me.XtraTabPage1.Controls.Add(Me.GrConLDBackOffice)
        Me.XtraTabPage1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.Size = New System.Drawing.Size(1226, 180)
        Me.XtraTabPage1.Text = "BackOffice"
        '
        'GrConLDBackOffice
        '
        Me.GrConLDBackOffice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrConLDBackOffice.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GrConLDBackOffice.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GridLevelNode23.RelationName = "Level1"
        Me.GrConLDBackOffice.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode23})
        Me.GrConLDBackOffice.Location = New System.Drawing.Point(0, 0)
        Me.GrConLDBackOffice.MainView = Me.GrVwLDBackOffice
        Me.GrConLDBackOffice.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GrConLDBackOffice.Name = "GrConLDBackOffice"
        Me.GrConLDBackOffice.Size = New System.Drawing.Size(1226, 180)
        Me.GrConLDBackOffice.TabIndex = 259
        Me.GrConLDBackOffice.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GrVwLDBackOffice, Me.GridView3})
        '
        'GrVwLDBackOffice
        '
        Me.GrVwLDBackOffice.ColumnPanelRowHeight = 30
        Me.GrVwLDBackOffice.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CLDCLIENTCODE, Me.CTERMINALID, Me.GridColumn6, Me.CBRANCHCODE, Me.CFAMILYCODE, Me.CSUBCODE, Me.NCOMMONCLIENTNUMBER, Me.GridColumn7, Me.CMAKER, Me.GridColumn11})
        Me.GrVwLDBackOffice.GridControl = Me.GrConLDBackOffice
        Me.GrVwLDBackOffice.Name = "GrVwLDBackOffice"
        Me.GrVwLDBackOffice.OptionsDetail.AutoZoomDetail = True
        Me.GrVwLDBackOffice.OptionsPrint.AutoWidth = False
        Me.GrVwLDBackOffice.OptionsView.ShowGroupPanel = False
        '
        'CLDCLIENTCODE
        '
        Me.CLDCLIENTCODE.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CLDCLIENTCODE.AppearanceCell.Options.UseFont = True
        Me.CLDCLIENTCODE.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.CLDCLIENTCODE.AppearanceHeader.Options.UseFont = True
        Me.CLDCLIENTCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CLDCLIENTCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CLDCLIENTCODE.Caption = "Client Code"
        Me.CLDCLIENTCODE.FieldName = "CLDCLIENTCODE"
        Me.CLDCLIENTCODE.Name = "CLDCLIENTCODE"
        Me.CLDCLIENTCODE.OptionsColumn.AllowEdit = False
        Me.CLDCLIENTCODE.OptionsFilter.AllowFilter = False
        Me.CLDCLIENTCODE.Visible = True
        Me.CLDCLIENTCODE.VisibleIndex = 0
        Me.CLDCLIENTCODE.Width = 130
        '
        'CTERMINALID
        '
        Me.CTERMINALID.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CTERMINALID.AppearanceCell.Options.UseFont = True
        Me.CTERMINALID.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.CTERMINALID.AppearanceHeader.Options.UseFont = True
        Me.CTERMINALID.AppearanceHeader.Options.UseTextOptions = True
        Me.CTERMINALID.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CTERMINALID.Caption = "Code"
        Me.CTERMINALID.FieldName = "CTERMINALID"
        Me.CTERMINALID.Name = "CTERMINALID"
        Me.CTERMINALID.OptionsColumn.AllowEdit = False
        Me.CTERMINALID.OptionsFilter.AllowFilter = False
        Me.CTERMINALID.Visible = True
        Me.CTERMINALID.VisibleIndex = 1
        Me.CTERMINALID.Width = 111
        '
        'GridColumn6
        '
        Me.GridColumn6.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.GridColumn6.AppearanceCell.Options.UseFont = True
        Me.GridColumn6.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.GridColumn6.AppearanceHeader.Options.UseFont = True
        Me.GridColumn6.Caption = "Client Name"
        Me.GridColumn6.FieldName = "CCLIENTNAME"
        Me.GridColumn6.Name = "CCLIENTNAME"
        Me.GridColumn6.OptionsColumn.AllowEdit = False
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 2
        Me.GridColumn6.Width = 111
        '
        'CBRANCHCODE
        '
        Me.CBRANCHCODE.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.CBRANCHCODE.AppearanceCell.Options.UseFont = True
        Me.CBRANCHCODE.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.CBRANCHCODE.AppearanceHeader.Options.UseFont = True
        Me.CBRANCHCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CBRANCHCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CBRANCHCODE.Caption = "Branch"
        Me.CBRANCHCODE.FieldName = "CBRANCHCODE"
        Me.CBRANCHCODE.Name = "CBRANCHCODE"
        Me.CBRANCHCODE.OptionsColumn.AllowEdit = False
        Me.CBRANCHCODE.OptionsFilter.AllowFilter = False
        Me.CBRANCHCODE.Visible = True
        Me.CBRANCHCODE.VisibleIndex = 3
        Me.CBRANCHCODE.Width = 83
        '
        'CFAMILYCODE
        '
        Me.CFAMILYCODE.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.CFAMILYCODE.AppearanceCell.Options.UseFont = True
        Me.CFAMILYCODE.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.CFAMILYCODE.AppearanceHeader.Options.UseFont = True
        Me.CFAMILYCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CFAMILYCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CFAMILYCODE.Caption = "Region"
        Me.CFAMILYCODE.FieldName = "CFAMILYCODE"
        Me.CFAMILYCODE.Name = "CFAMILYCODE"
        Me.CFAMILYCODE.OptionsColumn.AllowEdit = False
        Me.CFAMILYCODE.OptionsFilter.AllowFilter = False
        Me.CFAMILYCODE.Visible = True
        Me.CFAMILYCODE.VisibleIndex = 4
        Me.CFAMILYCODE.Width = 83
        '
        'CSUBCODE
        '
        Me.CSUBCODE.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.CSUBCODE.AppearanceCell.Options.UseFont = True
        Me.CSUBCODE.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.CSUBCODE.AppearanceHeader.Options.UseFont = True
        Me.CSUBCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CSUBCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CSUBCODE.Caption = "Sub Code"
        Me.CSUBCODE.FieldName = "CSUBCODE"
        Me.CSUBCODE.Name = "CSUBCODE"
        Me.CSUBCODE.OptionsColumn.AllowEdit = False
        Me.CSUBCODE.OptionsFilter.AllowFilter = False
        Me.CSUBCODE.Visible = True
        Me.CSUBCODE.VisibleIndex = 5
        Me.CSUBCODE.Width = 117
        '
        'NCOMMONCLIENTNUMBER
        '
        Me.NCOMMONCLIENTNUMBER.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.NCOMMONCLIENTNUMBER.AppearanceCell.Options.UseFont = True
        Me.NCOMMONCLIENTNUMBER.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.NCOMMONCLIENTNUMBER.AppearanceHeader.Options.UseFont = True
        Me.NCOMMONCLIENTNUMBER.AppearanceHeader.Options.UseTextOptions = True
        Me.NCOMMONCLIENTNUMBER.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.NCOMMONCLIENTNUMBER.Caption = "Common No "
        Me.NCOMMONCLIENTNUMBER.FieldName = "NCOMMONCLIENTNUMBER"
        Me.NCOMMONCLIENTNUMBER.Name = "NCOMMONCLIENTNUMBER"
        Me.NCOMMONCLIENTNUMBER.OptionsColumn.AllowEdit = False
        Me.NCOMMONCLIENTNUMBER.OptionsFilter.AllowFilter = False
        Me.NCOMMONCLIENTNUMBER.Visible = True
        Me.NCOMMONCLIENTNUMBER.VisibleIndex = 6
        Me.NCOMMONCLIENTNUMBER.Width = 134
        '
        'GridColumn7
        '
        Me.GridColumn7.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.GridColumn7.AppearanceCell.Options.UseFont = True
        Me.GridColumn7.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.GridColumn7.AppearanceHeader.Options.UseFont = True
        Me.GridColumn7.Caption = "Code"
        Me.GridColumn7.FieldName = "CCLIENTCODE"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.OptionsColumn.AllowEdit = False
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 7
        Me.GridColumn7.Width = 111
        '
        'CMAKER
        '
        Me.CMAKER.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.CMAKER.AppearanceCell.Options.UseFont = True
        Me.CMAKER.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.CMAKER.AppearanceHeader.Options.UseFont = True
        Me.CMAKER.AppearanceHeader.Options.UseTextOptions = True
        Me.CMAKER.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CMAKER.Caption = "Maker"
        Me.CMAKER.FieldName = "CMAKER"
        Me.CMAKER.Name = "CMAKER"
        Me.CMAKER.OptionsColumn.AllowEdit = False
        Me.CMAKER.OptionsFilter.AllowFilter = False
        Me.CMAKER.Visible = True
        Me.CMAKER.VisibleIndex = 8
        Me.CMAKER.Width = 100
        '
        'GridColumn11
        '
        Me.GridColumn11.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.GridColumn11.AppearanceCell.Options.UseFont = True
        Me.GridColumn11.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.GridColumn11.AppearanceHeader.Options.UseFont = True
        Me.GridColumn11.Caption = "Authorized Status"
        Me.GridColumn11.FieldName = "CCLIENTAUTHORIZEDSTATUS"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.OptionsColumn.AllowEdit = False
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 9
        Me.GridColumn11.Width = 200
        '
        'GridView3
        '
        Me.GridView3.GridControl = Me.GrConLDBackOffice
        Me.GridView3.Name = "GridView3"
        Me.GridView3.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Never
        '
        'XtraTabPage2
        '
        Me.XtraTabPage2.Controls.Add(Me.GrConLDCDSL)
        Me.XtraTabPage2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.XtraTabPage2.Name = "XtraTabPage2"
        Me.XtraTabPage2.Size = New System.Drawing.Size(1226, 180)
        Me.XtraTabPage2.Text = "CDSL"
        '
        'GrConLDCDSL
        '
        Me.GrConLDCDSL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrConLDCDSL.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GrConLDCDSL.Font = New System.Drawing.Font("Tahoma", 7.8!)
        GridLevelNode24.RelationName = "Level1"
        Me.GrConLDCDSL.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode24})
        Me.GrConLDCDSL.Location = New System.Drawing.Point(0, 0)
        Me.GrConLDCDSL.MainView = Me.GrVwLDCDSL
        Me.GrConLDCDSL.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GrConLDCDSL.Name = "GrConLDCDSL"
        Me.GrConLDCDSL.Size = New System.Drawing.Size(1226, 180)
        Me.GrConLDCDSL.TabIndex = 260
        Me.GrConLDCDSL.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GrVwLDCDSL, Me.GridView5})
        '
        'GrVwLDCDSL
        '
        Me.GrVwLDCDSL.ColumnPanelRowHeight = 30
        Me.GrVwLDCDSL.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CCDSLCLIENTCODE, Me.GridColumn8, Me.CCDSLSTATUS, Me.CCDSLSUBSTATUS, Me.CCDSLCUSTOMERCATEGORY, Me.DCDSLACCOUNTOPENINGDATE, Me.CCDSLCDSLBRANCHCODE, Me.CCDSLCDSLFAMILYCODE, Me.GridColumn12})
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
        Me.CCDSLCLIENTCODE.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCDSLCLIENTCODE.AppearanceCell.Options.UseFont = True
        Me.CCDSLCLIENTCODE.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.CCDSLCLIENTCODE.AppearanceHeader.Options.UseFont = True
        Me.CCDSLCLIENTCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CCDSLCLIENTCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCDSLCLIENTCODE.Caption = "Code"
        Me.CCDSLCLIENTCODE.FieldName = "CCLIENTCODE"
        Me.CCDSLCLIENTCODE.Name = "CCDSLCLIENTCODE"
        Me.CCDSLCLIENTCODE.OptionsColumn.AllowEdit = False
        Me.CCDSLCLIENTCODE.OptionsFilter.AllowFilter = False
        Me.CCDSLCLIENTCODE.Visible = True
        Me.CCDSLCLIENTCODE.VisibleIndex = 0
        Me.CCDSLCLIENTCODE.Width = 122
        '
        'GridColumn8
        '
        Me.GridColumn8.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.GridColumn8.AppearanceCell.Options.UseFont = True
        Me.GridColumn8.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.GridColumn8.AppearanceHeader.Options.UseFont = True
        Me.GridColumn8.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn8.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn8.Caption = "Common No "
        Me.GridColumn8.FieldName = "NCOMMONCLIENTNUMBER"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.OptionsColumn.AllowEdit = False
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 1
        Me.GridColumn8.Width = 79
        '
        'CCDSLSTATUS
        '
        Me.CCDSLSTATUS.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCDSLSTATUS.AppearanceCell.Options.UseFont = True
        Me.CCDSLSTATUS.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.CCDSLSTATUS.AppearanceHeader.Options.UseFont = True
        Me.CCDSLSTATUS.AppearanceHeader.Options.UseTextOptions = True
        Me.CCDSLSTATUS.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCDSLSTATUS.Caption = "Status"
        Me.CCDSLSTATUS.FieldName = "CSTATUSCODE"
        Me.CCDSLSTATUS.Name = "CCDSLSTATUS"
        Me.CCDSLSTATUS.OptionsColumn.AllowEdit = False
        Me.CCDSLSTATUS.OptionsFilter.AllowFilter = False
        Me.CCDSLSTATUS.Visible = True
        Me.CCDSLSTATUS.VisibleIndex = 2
        Me.CCDSLSTATUS.Width = 122
        '
        'CCDSLSUBSTATUS
        '
        Me.CCDSLSUBSTATUS.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.CCDSLSUBSTATUS.AppearanceCell.Options.UseFont = True
        Me.CCDSLSUBSTATUS.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.CCDSLSUBSTATUS.AppearanceHeader.Options.UseFont = True
        Me.CCDSLSUBSTATUS.AppearanceHeader.Options.UseTextOptions = True
        Me.CCDSLSUBSTATUS.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCDSLSUBSTATUS.Caption = "Sub Status"
        Me.CCDSLSUBSTATUS.FieldName = "CSUBSTATUSCODE"
        Me.CCDSLSUBSTATUS.Name = "CCDSLSUBSTATUS"
        Me.CCDSLSUBSTATUS.OptionsColumn.AllowEdit = False
        Me.CCDSLSUBSTATUS.OptionsFilter.AllowFilter = False
        Me.CCDSLSUBSTATUS.Visible = True
        Me.CCDSLSUBSTATUS.VisibleIndex = 3
        Me.CCDSLSUBSTATUS.Width = 151
        '
        'CCDSLCUSTOMERCATEGORY
        '
        Me.CCDSLCUSTOMERCATEGORY.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.CCDSLCUSTOMERCATEGORY.AppearanceCell.Options.UseFont = True
        Me.CCDSLCUSTOMERCATEGORY.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.CCDSLCUSTOMERCATEGORY.AppearanceHeader.Options.UseFont = True
        Me.CCDSLCUSTOMERCATEGORY.AppearanceHeader.Options.UseTextOptions = True
        Me.CCDSLCUSTOMERCATEGORY.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCDSLCUSTOMERCATEGORY.Caption = "Category"
        Me.CCDSLCUSTOMERCATEGORY.FieldName = "CCLIENTCATEGORYCODE"
        Me.CCDSLCUSTOMERCATEGORY.Name = "CCDSLCUSTOMERCATEGORY"
        Me.CCDSLCUSTOMERCATEGORY.OptionsColumn.AllowEdit = False
        Me.CCDSLCUSTOMERCATEGORY.OptionsFilter.AllowFilter = False
        Me.CCDSLCUSTOMERCATEGORY.Visible = True
        Me.CCDSLCUSTOMERCATEGORY.VisibleIndex = 4
        Me.CCDSLCUSTOMERCATEGORY.Width = 130
        '
        'DCDSLACCOUNTOPENINGDATE
        '
        Me.DCDSLACCOUNTOPENINGDATE.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.DCDSLACCOUNTOPENINGDATE.AppearanceCell.Options.UseFont = True
        Me.DCDSLACCOUNTOPENINGDATE.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.DCDSLACCOUNTOPENINGDATE.AppearanceHeader.Options.UseFont = True
        Me.DCDSLACCOUNTOPENINGDATE.AppearanceHeader.Options.UseTextOptions = True
        Me.DCDSLACCOUNTOPENINGDATE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.DCDSLACCOUNTOPENINGDATE.Caption = "A/c Open Date"
        Me.DCDSLACCOUNTOPENINGDATE.FieldName = "DACCOUNTOPENINGDATE"
        Me.DCDSLACCOUNTOPENINGDATE.Name = "DCDSLACCOUNTOPENINGDATE"
        Me.DCDSLACCOUNTOPENINGDATE.OptionsColumn.AllowEdit = False
        Me.DCDSLACCOUNTOPENINGDATE.OptionsFilter.AllowFilter = False
        Me.DCDSLACCOUNTOPENINGDATE.Visible = True
        Me.DCDSLACCOUNTOPENINGDATE.VisibleIndex = 5
        Me.DCDSLACCOUNTOPENINGDATE.Width = 141
        '
        'CCDSLCDSLBRANCHCODE
        '
        Me.CCDSLCDSLBRANCHCODE.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.CCDSLCDSLBRANCHCODE.AppearanceCell.Options.UseFont = True
        Me.CCDSLCDSLBRANCHCODE.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.CCDSLCDSLBRANCHCODE.AppearanceHeader.Options.UseFont = True
        Me.CCDSLCDSLBRANCHCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CCDSLCDSLBRANCHCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCDSLCDSLBRANCHCODE.Caption = "Branch No."
        Me.CCDSLCDSLBRANCHCODE.FieldName = "CBRANCHCODE"
        Me.CCDSLCDSLBRANCHCODE.Name = "CCDSLCDSLBRANCHCODE"
        Me.CCDSLCDSLBRANCHCODE.OptionsColumn.AllowEdit = False
        Me.CCDSLCDSLBRANCHCODE.OptionsFilter.AllowFilter = False
        Me.CCDSLCDSLBRANCHCODE.Visible = True
        Me.CCDSLCDSLBRANCHCODE.VisibleIndex = 6
        Me.CCDSLCDSLBRANCHCODE.Width = 88
        '
        'CCDSLCDSLFAMILYCODE
        '
        Me.CCDSLCDSLFAMILYCODE.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.CCDSLCDSLFAMILYCODE.AppearanceCell.Options.UseFont = True
        Me.CCDSLCDSLFAMILYCODE.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.CCDSLCDSLFAMILYCODE.AppearanceHeader.Options.UseFont = True
        Me.CCDSLCDSLFAMILYCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CCDSLCDSLFAMILYCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCDSLCDSLFAMILYCODE.Caption = "DP No."
        Me.CCDSLCDSLFAMILYCODE.FieldName = "CFAMILYCODE"
        Me.CCDSLCDSLFAMILYCODE.Name = "CCDSLCDSLFAMILYCODE"
        Me.CCDSLCDSLFAMILYCODE.OptionsColumn.AllowEdit = False
        Me.CCDSLCDSLFAMILYCODE.OptionsFilter.AllowFilter = False
        Me.CCDSLCDSLFAMILYCODE.Visible = True
        Me.CCDSLCDSLFAMILYCODE.VisibleIndex = 7
        Me.CCDSLCDSLFAMILYCODE.Width = 131
        '
        'GridColumn12
        '
        Me.GridColumn12.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.GridColumn12.AppearanceCell.Options.UseFont = True
        Me.GridColumn12.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.GridColumn12.AppearanceHeader.Options.UseFont = True
        Me.GridColumn12.Caption = "Authorized Status"
        Me.GridColumn12.FieldName = "CCLIENTAUTHORIZEDSTATUS"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.OptionsColumn.AllowEdit = False
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 8
        Me.GridColumn12.Width = 226
        '
        'GridView5
        '
        Me.GridView5.GridControl = Me.GrConLDCDSL
        Me.GridView5.Name = "GridView5"
        Me.GridView5.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Never
        '
        'XtraTabPage3
        '
        Me.XtraTabPage3.Controls.Add(Me.GrConLDNSDL)
        Me.XtraTabPage3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.XtraTabPage3.Name = "XtraTabPage3"
        Me.XtraTabPage3.Size = New System.Drawing.Size(1226, 180)
        Me.XtraTabPage3.Text = "NSDL"
        '
        'GrConLDNSDL
        '
        Me.GrConLDNSDL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrConLDNSDL.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GrConLDNSDL.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.GrConLDNSDL.Location = New System.Drawing.Point(0, 0)
        Me.GrConLDNSDL.MainView = Me.GrVwLDNSDL
        Me.GrConLDNSDL.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GrConLDNSDL.Name = "GrConLDNSDL"
        Me.GrConLDNSDL.Size = New System.Drawing.Size(1226, 180)
        Me.GrConLDNSDL.TabIndex = 261
        Me.GrConLDNSDL.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GrVwLDNSDL, Me.GridView4})
        '
        'GrVwLDNSDL
        '
        Me.GrVwLDNSDL.ColumnPanelRowHeight = 30
        Me.GrVwLDNSDL.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CNSDLCLIENTCODE, Me.CNSDLSTATUS, Me.CNSDLSUBSTATUS, Me.CNSDLCUSTOMERCATEGORY, Me.DNSDLACCOUNTOPENINGDATE, Me.CNSDLBRANCHCODE, Me.CNSDLFAMILYCODE, Me.GridColumn9, Me.GridColumn13})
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
        Me.CNSDLCLIENTCODE.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CNSDLCLIENTCODE.AppearanceCell.Options.UseFont = True
        Me.CNSDLCLIENTCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CNSDLCLIENTCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CNSDLCLIENTCODE.Caption = "Code"
        Me.CNSDLCLIENTCODE.FieldName = "CCLIENTCODE"
        Me.CNSDLCLIENTCODE.Name = "CNSDLCLIENTCODE"
        Me.CNSDLCLIENTCODE.OptionsColumn.AllowEdit = False
        Me.CNSDLCLIENTCODE.OptionsFilter.AllowFilter = False
        Me.CNSDLCLIENTCODE.Visible = True
        Me.CNSDLCLIENTCODE.VisibleIndex = 0
        Me.CNSDLCLIENTCODE.Width = 110
        '
        'CNSDLSTATUS
        '
        Me.CNSDLSTATUS.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CNSDLSTATUS.AppearanceCell.Options.UseFont = True
        Me.CNSDLSTATUS.AppearanceHeader.Options.UseTextOptions = True
        Me.CNSDLSTATUS.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CNSDLSTATUS.Caption = "Status"
        Me.CNSDLSTATUS.FieldName = "CSTATUSCODE"
        Me.CNSDLSTATUS.Name = "CNSDLSTATUS"
        Me.CNSDLSTATUS.OptionsColumn.AllowEdit = False
        Me.CNSDLSTATUS.OptionsFilter.AllowFilter = False
        Me.CNSDLSTATUS.Visible = True
        Me.CNSDLSTATUS.VisibleIndex = 2
        Me.CNSDLSTATUS.Width = 132
        '
        'CNSDLSUBSTATUS
        '
        Me.CNSDLSUBSTATUS.AppearanceHeader.Options.UseTextOptions = True
        Me.CNSDLSUBSTATUS.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CNSDLSUBSTATUS.Caption = "Sub Status"
        Me.CNSDLSUBSTATUS.FieldName = "CSUBSTATUSCODE"
        Me.CNSDLSUBSTATUS.Name = "CNSDLSUBSTATUS"
        Me.CNSDLSUBSTATUS.OptionsColumn.AllowEdit = False
        Me.CNSDLSUBSTATUS.OptionsFilter.AllowFilter = False
        Me.CNSDLSUBSTATUS.Visible = True
        Me.CNSDLSUBSTATUS.VisibleIndex = 3
        Me.CNSDLSUBSTATUS.Width = 151
        '
        'CNSDLCUSTOMERCATEGORY
        '
        Me.CNSDLCUSTOMERCATEGORY.AppearanceHeader.Options.UseTextOptions = True
        Me.CNSDLCUSTOMERCATEGORY.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CNSDLCUSTOMERCATEGORY.Caption = "Category"
        Me.CNSDLCUSTOMERCATEGORY.FieldName = "CCLIENTCATEGORYCODE"
        Me.CNSDLCUSTOMERCATEGORY.Name = "CNSDLCUSTOMERCATEGORY"
        Me.CNSDLCUSTOMERCATEGORY.OptionsColumn.AllowEdit = False
        Me.CNSDLCUSTOMERCATEGORY.OptionsFilter.AllowFilter = False
        Me.CNSDLCUSTOMERCATEGORY.Visible = True
        Me.CNSDLCUSTOMERCATEGORY.VisibleIndex = 4
        Me.CNSDLCUSTOMERCATEGORY.Width = 130
        '
        'DNSDLACCOUNTOPENINGDATE
        '
        Me.DNSDLACCOUNTOPENINGDATE.AppearanceHeader.Options.UseTextOptions = True
        Me.DNSDLACCOUNTOPENINGDATE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.DNSDLACCOUNTOPENINGDATE.Caption = "A/c Open Date"
        Me.DNSDLACCOUNTOPENINGDATE.FieldName = "DACCOUNTOPENINGDATE"
        Me.DNSDLACCOUNTOPENINGDATE.Name = "DNSDLACCOUNTOPENINGDATE"
        Me.DNSDLACCOUNTOPENINGDATE.OptionsColumn.AllowEdit = False
        Me.DNSDLACCOUNTOPENINGDATE.OptionsFilter.AllowFilter = False
        Me.DNSDLACCOUNTOPENINGDATE.Visible = True
        Me.DNSDLACCOUNTOPENINGDATE.VisibleIndex = 5
        Me.DNSDLACCOUNTOPENINGDATE.Width = 112
        '
        'CNSDLBRANCHCODE
        '
        Me.CNSDLBRANCHCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CNSDLBRANCHCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CNSDLBRANCHCODE.Caption = "Branch No."
        Me.CNSDLBRANCHCODE.FieldName = "CBRANCHCODE"
        Me.CNSDLBRANCHCODE.Name = "CNSDLBRANCHCODE"
        Me.CNSDLBRANCHCODE.OptionsColumn.AllowEdit = False
        Me.CNSDLBRANCHCODE.OptionsFilter.AllowFilter = False
        Me.CNSDLBRANCHCODE.Visible = True
        Me.CNSDLBRANCHCODE.VisibleIndex = 6
        Me.CNSDLBRANCHCODE.Width = 89
        '
        'CNSDLFAMILYCODE
        '
        Me.CNSDLFAMILYCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CNSDLFAMILYCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CNSDLFAMILYCODE.Caption = "DP No."
        Me.CNSDLFAMILYCODE.FieldName = "CFAMILYCODE"
        Me.CNSDLFAMILYCODE.Name = "CNSDLFAMILYCODE"
        Me.CNSDLFAMILYCODE.OptionsColumn.AllowEdit = False
        Me.CNSDLFAMILYCODE.OptionsFilter.AllowFilter = False
        Me.CNSDLFAMILYCODE.Visible = True
        Me.CNSDLFAMILYCODE.VisibleIndex = 7
        Me.CNSDLFAMILYCODE.Width = 103
        '
        'GridColumn9
        '
        Me.GridColumn9.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn9.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn9.Caption = "Common No "
        Me.GridColumn9.FieldName = "NCOMMONCLIENTNUMBER"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.OptionsColumn.AllowEdit = False
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 1
        Me.GridColumn9.Width = 79
        '
        'GridColumn13
        '
        Me.GridColumn13.Caption = "Authorized Status"
        Me.GridColumn13.FieldName = "CCLIENTAUTHORIZEDSTATUS"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.OptionsColumn.AllowEdit = False
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 8
        Me.GridColumn13.Width = 253
        '
        'GridView4
        '
        Me.GridView4.GridControl = Me.GrConLDNSDL
        Me.GridView4.Name = "GridView4"
        Me.GridView4.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Never
        '
        'btnsendemail
        '
        Me.btnsendemail.ImageOptions.Image = Global.WindowsApplication1.My.Resources.CCMImagesV2.LD_SEND_EMAIL
        Me.btnsendemail.Location = New System.Drawing.Point(5, 42)
        Me.btnsendemail.Name = "btnsendemail"
        Me.btnsendemail.Size = New System.Drawing.Size(39, 30)
        Me.btnsendemail.TabIndex = 336
        '
        'cmdImportClientList
        '
        Me.cmdImportClientList.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdImportClientList.Appearance.Options.UseFont = True
        Me.cmdImportClientList.ImageOptions.Image = CType(resources.GetObject("cmdImportClientList.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdImportClientList.Location = New System.Drawing.Point(46, 4)
        Me.cmdImportClientList.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdImportClientList.Name = "cmdImportClientList"
        Me.cmdImportClientList.Size = New System.Drawing.Size(39, 31)
        Me.cmdImportClientList.TabIndex = 337
        Me.cmdImportClientList.ToolTip = "Get Client from Excel"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.PanelControl6)
        Me.PanelControl1.Controls.Add(Me.PanelControl5)
        Me.PanelControl1.Controls.Add(Me.PanelControl2)
        Me.PanelControl1.Controls.Add(Me.Pnldate)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1228, 90)
        Me.PanelControl1.TabIndex = 338
        '
        'PanelControl6
        '
        Me.PanelControl6.Controls.Add(Me.lblRecordsVerified)
        Me.PanelControl6.Controls.Add(Me.lblText2)
        Me.PanelControl6.Controls.Add(Me.lblTotalRecordstoVerify)
        Me.PanelControl6.Controls.Add(Me.lblText1)
        Me.PanelControl6.Location = New System.Drawing.Point(7, 47)
        Me.PanelControl6.Name = "PanelControl6"
        Me.PanelControl6.Size = New System.Drawing.Size(452, 37)
        Me.PanelControl6.TabIndex = 335
        '
        'PanelControl5
        '
        Me.PanelControl5.Controls.Add(Me.ctxtMaker)
        Me.PanelControl5.Controls.Add(Me.LabelControl1)
        Me.PanelControl5.Controls.Add(Me.nchkVerifyAllRecords)
        Me.PanelControl5.Controls.Add(Me.leOption)
        Me.PanelControl5.Controls.Add(Me.lbloption)
        Me.PanelControl5.Location = New System.Drawing.Point(7, 7)
        Me.PanelControl5.Name = "PanelControl5"
        Me.PanelControl5.Size = New System.Drawing.Size(452, 37)
        Me.PanelControl5.TabIndex = 334
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.btnverifyPAN)
        Me.PanelControl2.Controls.Add(Me.cmdExcel)
        Me.PanelControl2.Controls.Add(Me.btnsendemail)
        Me.PanelControl2.Controls.Add(Me.cmdImportClientList)
        Me.PanelControl2.Controls.Add(Me.cmdRefresh)
        Me.PanelControl2.Controls.Add(Me.cmdSave)
        Me.PanelControl2.Controls.Add(Me.cmdExit)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl2.Location = New System.Drawing.Point(1009, 2)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(217, 86)
        Me.PanelControl2.TabIndex = 0
        '
        'btnverifyPAN
        '
        Me.btnverifyPAN.ImageOptions.Image = Global.WindowsApplication1.My.Resources.CCMImagesV2.LD_VERIFY
        Me.btnverifyPAN.Location = New System.Drawing.Point(47, 42)
        Me.btnverifyPAN.Name = "btnverifyPAN"
        Me.btnverifyPAN.Size = New System.Drawing.Size(39, 30)
        Me.btnverifyPAN.TabIndex = 338
        Me.btnverifyPAN.ToolTip = "Verify PAN Card"
        Me.btnverifyPAN.Visible = False
        '
        'PanelControl4
        '
        Me.PanelControl4.Controls.Add(Me.SplitContainerControl1)
        Me.PanelControl4.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl4.Location = New System.Drawing.Point(822, 90)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(406, 272)
        Me.PanelControl4.TabIndex = 341
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Horizontal = False
        Me.SplitContainerControl1.Location = New System.Drawing.Point(2, 2)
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
        Me.SplitContainerControl1.Size = New System.Drawing.Size(402, 268)
        Me.SplitContainerControl1.SplitterPosition = 141
        Me.SplitContainerControl1.TabIndex = 0
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.grConVerifyClient)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl3.Location = New System.Drawing.Point(0, 90)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(822, 272)
        Me.PanelControl3.TabIndex = 342
        '
        'GridColumn16
        '
        Me.GridColumn16.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn16.AppearanceCell.Options.UseFont = True
        Me.GridColumn16.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn16.AppearanceHeader.Options.UseFont = True
        Me.GridColumn16.Caption = "PAN No."
        Me.GridColumn16.FieldName = "CPANNO"
        Me.GridColumn16.Name = "cfolio"
        Me.GridColumn16.Width = 20
        '
        'frmClientVerifyTransmit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1228, 567)
        Me.Controls.Add(Me.PanelControl3)
        Me.Controls.Add(Me.PanelControl4)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "frmClientVerifyTransmit"
        Me.Text = "Verify Client"
        CType(Me.RepositoryTransmit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pnldate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pnldate.ResumeLayout(False)
        Me.Pnldate.PerformLayout()
        CType(Me.ddptodt.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddptodt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpfromdt.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpfromdt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtMaker.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nchkVerifyAllRecords.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpCDSLAccountSignature, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCDSLAccountSignature.ResumeLayout(False)
        CType(Me.picBonsdlSignature.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picldsignature.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBocdslSignature.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNsdlPOASignature.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpCDSLPOASignature, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCDSLPOASignature.ResumeLayout(False)
        CType(Me.picCDSLPOASignature.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgVeriyClientDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leOption.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConVerifyClient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwVerifyClient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepVerify, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepReject, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repotxtreason, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepTransmitUnverify, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReMemoExEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.XtraTabPage1.ResumeLayout(False)
        CType(Me.GrConLDBackOffice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrVwLDBackOffice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage2.ResumeLayout(False)
        CType(Me.GrConLDCDSL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrVwLDCDSL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage3.ResumeLayout(False)
        CType(Me.GrConLDNSDL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrVwLDNSDL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.PanelControl6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl6.ResumeLayout(False)
        Me.PanelControl6.PerformLayout()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl5.ResumeLayout(False)
        Me.PanelControl5.PerformLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        CType(Me.SplitContainerControl1.Panel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.Panel1.ResumeLayout(False)
        CType(Me.SplitContainerControl1.Panel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
