Partial Class frmClientTransmit
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClientTransmit))
        Me.RepositoryTransmit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.leAcctType = New DevExpress.XtraEditors.LookUpEdit()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stccCheckController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.CCDSLCUSTOMERCATEGORY = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.lblAccountType = New DevExpress.XtraEditors.LabelControl()
        Me.DCDSLACCOUNTOPENINGDATE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCDSLSUBSTATUS = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCDSLCDSLBRANCHCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCDSLSTATUS = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCDSLCDSLFAMILYCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCDSLCLIENTCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GrConLDBackOffice = New DevExpress.XtraGrid.GridControl()
        Me.GrVwLDBackOffice = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CLDCLIENTCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CTERMINALID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CBRANCHCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CFAMILYCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CSUBCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NCOMMONCLIENTNUMBER = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CMAKER = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GrVwLDCDSL = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GrConLDCDSL = New DevExpress.XtraGrid.GridControl()
        Me.GridView5 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.CNSDLFAMILYCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CNSDLBRANCHCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.lblRecordsTransmitted = New DevExpress.XtraEditors.LabelControl()
        Me.DNSDLACCOUNTOPENINGDATE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView4 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GrConLDNSDL = New DevExpress.XtraGrid.GridControl()
        Me.GrVwLDNSDL = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CNSDLCLIENTCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CNSDLSTATUS = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CNSDLSUBSTATUS = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CNSDLCUSTOMERCATEGORY = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.XtraTabPage3 = New DevExpress.XtraTab.XtraTabPage()
        Me.grpCDSLPOASignature = New DevExpress.XtraEditors.GroupControl()
        Me.picPOASignature = New DevExpress.XtraEditors.PictureEdit()
        Me.grpCDSLAccountSignature = New DevExpress.XtraEditors.GroupControl()
        Me.picCDSLBoSignature = New DevExpress.XtraEditors.PictureEdit()
        Me.picNSDLBoSignature = New DevExpress.XtraEditors.PictureEdit()
        Me.nchkTransmitAll = New DevExpress.XtraEditors.CheckEdit()
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.ImgTransmitClient = New DevExpress.Utils.ImageCollection(Me.components)
        Me.cmdExcel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.lblTotalRecords = New DevExpress.XtraEditors.LabelControl()
        Me.cmdJvTransfer = New DevExpress.XtraEditors.SimpleButton()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.grConTransmit = New DevExpress.XtraGrid.GridControl()
        Me.grVwTransmit = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CCLIENTCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCLIENTNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCHK1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Status = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.commonno = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Actype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Tdate = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SUCCESS = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.SplitContainerControl2 = New DevExpress.XtraEditors.SplitContainerControl()
        CType(Me.RepositoryTransmit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leAcctType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccCheckController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrConLDBackOffice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrVwLDBackOffice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrVwLDCDSL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrConLDCDSL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage2.SuspendLayout()
        CType(Me.GridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrConLDNSDL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrVwLDNSDL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage3.SuspendLayout()
        CType(Me.grpCDSLPOASignature, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCDSLPOASignature.SuspendLayout()
        CType(Me.picPOASignature.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpCDSLAccountSignature, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCDSLAccountSignature.SuspendLayout()
        CType(Me.picCDSLBoSignature.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picNSDLBoSignature.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nchkTransmitAll.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgTransmitClient, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage1.SuspendLayout()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.grConTransmit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwTransmit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl2.SuspendLayout()
        Me.SuspendLayout()
        '
        'RepositoryTransmit
        '
        Me.RepositoryTransmit.AutoHeight = False
        Me.RepositoryTransmit.Caption = "Check"
        Me.RepositoryTransmit.Name = "RepositoryTransmit"
        Me.RepositoryTransmit.ValueChecked = CType(1, Object)
        Me.RepositoryTransmit.ValueGrayed = CType(0, Object)
        Me.RepositoryTransmit.ValueUnchecked = CType(0, Object)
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
        Me.leAcctType.Location = New System.Drawing.Point(93, 16)
        Me.leAcctType.Margin = New System.Windows.Forms.Padding(2)
        Me.leAcctType.Name = "leAcctType"
        Me.leAcctType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Delete)})
        Me.leAcctType.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CACCOUNTDESC", "Account Type", 200, DevExpress.Utils.FormatType.None, "c", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NACCOUNTTYPE", "AcType")})
        Me.leAcctType.Properties.DisplayMember = "CACCOUNTDESC"
        Me.leAcctType.Properties.NullText = " "
        Me.leAcctType.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leAcctType.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leAcctType.Properties.ValueMember = "NACCOUNTTYPE"
        Me.leAcctType.Size = New System.Drawing.Size(213, 22)
        Me.leAcctType.StyleController = Me.stccTextController
        Me.leAcctType.TabIndex = 277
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
        'DxValidationProvider
        '
        Me.DxValidationProvider.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Manual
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
        'stccCheckController
        '
        Me.stccCheckController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccCheckController.Appearance.Options.UseFont = True
        Me.stccCheckController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccCheckController.AppearanceDisabled.Options.UseFont = True
        Me.stccCheckController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccCheckController.AppearanceDropDown.Options.UseFont = True
        Me.stccCheckController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccCheckController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.stccCheckController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccCheckController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stccCheckController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccCheckController.AppearanceFocused.ForeColor = System.Drawing.Color.Blue
        Me.stccCheckController.AppearanceFocused.Options.UseFont = True
        Me.stccCheckController.AppearanceFocused.Options.UseForeColor = True
        Me.stccCheckController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccCheckController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccCheckController.AppearanceReadOnly.Options.UseFont = True
        Me.stccCheckController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'CCDSLCUSTOMERCATEGORY
        '
        Me.CCDSLCUSTOMERCATEGORY.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCDSLCUSTOMERCATEGORY.AppearanceCell.Options.UseFont = True
        Me.CCDSLCUSTOMERCATEGORY.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCDSLCUSTOMERCATEGORY.AppearanceHeader.Options.UseFont = True
        Me.CCDSLCUSTOMERCATEGORY.AppearanceHeader.Options.UseTextOptions = True
        Me.CCDSLCUSTOMERCATEGORY.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCDSLCUSTOMERCATEGORY.Caption = "Category"
        Me.CCDSLCUSTOMERCATEGORY.FieldName = "CCUSTOMERCATEGORY"
        Me.CCDSLCUSTOMERCATEGORY.Name = "CCDSLCUSTOMERCATEGORY"
        Me.CCDSLCUSTOMERCATEGORY.OptionsFilter.AllowFilter = False
        Me.CCDSLCUSTOMERCATEGORY.Visible = True
        Me.CCDSLCUSTOMERCATEGORY.VisibleIndex = 4
        Me.CCDSLCUSTOMERCATEGORY.Width = 160
        '
        'lblAccountType
        '
        Me.lblAccountType.Location = New System.Drawing.Point(6, 19)
        Me.lblAccountType.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.lblAccountType.Name = "lblAccountType"
        Me.lblAccountType.Size = New System.Drawing.Size(79, 16)
        Me.lblAccountType.StyleController = Me.stccLabelController
        Me.lblAccountType.TabIndex = 264
        Me.lblAccountType.Text = "Account Type"
        '
        'DCDSLACCOUNTOPENINGDATE
        '
        Me.DCDSLACCOUNTOPENINGDATE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DCDSLACCOUNTOPENINGDATE.AppearanceCell.Options.UseFont = True
        Me.DCDSLACCOUNTOPENINGDATE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DCDSLACCOUNTOPENINGDATE.AppearanceHeader.Options.UseFont = True
        Me.DCDSLACCOUNTOPENINGDATE.AppearanceHeader.Options.UseTextOptions = True
        Me.DCDSLACCOUNTOPENINGDATE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.DCDSLACCOUNTOPENINGDATE.Caption = "Opening Date"
        Me.DCDSLACCOUNTOPENINGDATE.FieldName = "DACCOUNTOPENINGDATE"
        Me.DCDSLACCOUNTOPENINGDATE.Name = "DCDSLACCOUNTOPENINGDATE"
        Me.DCDSLACCOUNTOPENINGDATE.OptionsFilter.AllowFilter = False
        Me.DCDSLACCOUNTOPENINGDATE.Visible = True
        Me.DCDSLACCOUNTOPENINGDATE.VisibleIndex = 5
        Me.DCDSLACCOUNTOPENINGDATE.Width = 152
        '
        'CCDSLSUBSTATUS
        '
        Me.CCDSLSUBSTATUS.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCDSLSUBSTATUS.AppearanceCell.Options.UseFont = True
        Me.CCDSLSUBSTATUS.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCDSLSUBSTATUS.AppearanceHeader.Options.UseFont = True
        Me.CCDSLSUBSTATUS.AppearanceHeader.Options.UseTextOptions = True
        Me.CCDSLSUBSTATUS.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCDSLSUBSTATUS.Caption = "Sub Status"
        Me.CCDSLSUBSTATUS.FieldName = "CSUBSTATUS"
        Me.CCDSLSUBSTATUS.Name = "CCDSLSUBSTATUS"
        Me.CCDSLSUBSTATUS.OptionsFilter.AllowFilter = False
        Me.CCDSLSUBSTATUS.Visible = True
        Me.CCDSLSUBSTATUS.VisibleIndex = 3
        Me.CCDSLSUBSTATUS.Width = 151
        '
        'CCDSLCDSLBRANCHCODE
        '
        Me.CCDSLCDSLBRANCHCODE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCDSLCDSLBRANCHCODE.AppearanceCell.Options.UseFont = True
        Me.CCDSLCDSLBRANCHCODE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCDSLCDSLBRANCHCODE.AppearanceHeader.Options.UseFont = True
        Me.CCDSLCDSLBRANCHCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CCDSLCDSLBRANCHCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCDSLCDSLBRANCHCODE.Caption = "Branch"
        Me.CCDSLCDSLBRANCHCODE.FieldName = "CBRANCHCODE"
        Me.CCDSLCDSLBRANCHCODE.Name = "CCDSLCDSLBRANCHCODE"
        Me.CCDSLCDSLBRANCHCODE.OptionsFilter.AllowFilter = False
        Me.CCDSLCDSLBRANCHCODE.Visible = True
        Me.CCDSLCDSLBRANCHCODE.VisibleIndex = 6
        Me.CCDSLCDSLBRANCHCODE.Width = 107
        '
        'CCDSLSTATUS
        '
        Me.CCDSLSTATUS.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCDSLSTATUS.AppearanceCell.Options.UseFont = True
        Me.CCDSLSTATUS.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCDSLSTATUS.AppearanceHeader.Options.UseFont = True
        Me.CCDSLSTATUS.AppearanceHeader.Options.UseTextOptions = True
        Me.CCDSLSTATUS.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCDSLSTATUS.Caption = "Status"
        Me.CCDSLSTATUS.FieldName = "CSTATUS"
        Me.CCDSLSTATUS.Name = "CCDSLSTATUS"
        Me.CCDSLSTATUS.OptionsFilter.AllowFilter = False
        Me.CCDSLSTATUS.Visible = True
        Me.CCDSLSTATUS.VisibleIndex = 2
        Me.CCDSLSTATUS.Width = 133
        '
        'CCDSLCDSLFAMILYCODE
        '
        Me.CCDSLCDSLFAMILYCODE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCDSLCDSLFAMILYCODE.AppearanceCell.Options.UseFont = True
        Me.CCDSLCDSLFAMILYCODE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCDSLCDSLFAMILYCODE.AppearanceHeader.Options.UseFont = True
        Me.CCDSLCDSLFAMILYCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CCDSLCDSLFAMILYCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCDSLCDSLFAMILYCODE.Caption = "Family"
        Me.CCDSLCDSLFAMILYCODE.FieldName = "CFAMILYCODE"
        Me.CCDSLCDSLFAMILYCODE.Name = "CCDSLCDSLFAMILYCODE"
        Me.CCDSLCDSLFAMILYCODE.OptionsFilter.AllowFilter = False
        Me.CCDSLCDSLFAMILYCODE.Visible = True
        Me.CCDSLCDSLFAMILYCODE.VisibleIndex = 7
        '
        'CCDSLCLIENTCODE
        '
        Me.CCDSLCLIENTCODE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCDSLCLIENTCODE.AppearanceCell.Options.UseFont = True
        Me.CCDSLCLIENTCODE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCDSLCLIENTCODE.AppearanceHeader.Options.UseFont = True
        Me.CCDSLCLIENTCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CCDSLCLIENTCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCDSLCLIENTCODE.Caption = "Client Code"
        Me.CCDSLCLIENTCODE.FieldName = "CCLIENTCODE"
        Me.CCDSLCLIENTCODE.Name = "CCDSLCLIENTCODE"
        Me.CCDSLCLIENTCODE.OptionsFilter.AllowFilter = False
        Me.CCDSLCLIENTCODE.Visible = True
        Me.CCDSLCLIENTCODE.VisibleIndex = 0
        Me.CCDSLCLIENTCODE.Width = 122
        '
        'GridView3
        '
        Me.GridView3.GridControl = Me.GrConLDBackOffice
        Me.GridView3.Name = "GridView3"
        Me.GridView3.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Never
        '
        'GrConLDBackOffice
        '
        Me.GrConLDBackOffice.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrConLDBackOffice.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.GrConLDBackOffice.Location = New System.Drawing.Point(0, 0)
        Me.GrConLDBackOffice.MainView = Me.GrVwLDBackOffice
        Me.GrConLDBackOffice.Margin = New System.Windows.Forms.Padding(2)
        Me.GrConLDBackOffice.Name = "GrConLDBackOffice"
        Me.GrConLDBackOffice.Size = New System.Drawing.Size(1031, 186)
        Me.GrConLDBackOffice.TabIndex = 259
        Me.GrConLDBackOffice.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GrVwLDBackOffice, Me.GridView3})
        '
        'GrVwLDBackOffice
        '
        Me.GrVwLDBackOffice.Appearance.ColumnFilterButton.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.GrVwLDBackOffice.Appearance.ColumnFilterButton.Options.UseFont = True
        Me.GrVwLDBackOffice.ColumnPanelRowHeight = 30
        Me.GrVwLDBackOffice.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CLDCLIENTCODE, Me.CTERMINALID, Me.GridColumn1, Me.CBRANCHCODE, Me.CFAMILYCODE, Me.CSUBCODE, Me.NCOMMONCLIENTNUMBER, Me.GridColumn3, Me.CMAKER})
        Me.GrVwLDBackOffice.GridControl = Me.GrConLDBackOffice
        Me.GrVwLDBackOffice.Name = "GrVwLDBackOffice"
        Me.GrVwLDBackOffice.OptionsDetail.AutoZoomDetail = True
        Me.GrVwLDBackOffice.OptionsPrint.AutoWidth = False
        Me.GrVwLDBackOffice.OptionsView.ShowGroupPanel = False
        '
        'CLDCLIENTCODE
        '
        Me.CLDCLIENTCODE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CLDCLIENTCODE.AppearanceCell.Options.UseFont = True
        Me.CLDCLIENTCODE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CLDCLIENTCODE.AppearanceHeader.Options.UseFont = True
        Me.CLDCLIENTCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CLDCLIENTCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CLDCLIENTCODE.Caption = "Back-Office Code"
        Me.CLDCLIENTCODE.FieldName = "COWNCODE"
        Me.CLDCLIENTCODE.Name = "CLDCLIENTCODE"
        Me.CLDCLIENTCODE.OptionsFilter.AllowFilter = False
        Me.CLDCLIENTCODE.Visible = True
        Me.CLDCLIENTCODE.VisibleIndex = 0
        Me.CLDCLIENTCODE.Width = 129
        '
        'CTERMINALID
        '
        Me.CTERMINALID.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CTERMINALID.AppearanceCell.Options.UseFont = True
        Me.CTERMINALID.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CTERMINALID.AppearanceHeader.Options.UseFont = True
        Me.CTERMINALID.AppearanceHeader.Options.UseTextOptions = True
        Me.CTERMINALID.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CTERMINALID.Caption = "Terminal Code"
        Me.CTERMINALID.FieldName = "CTERMINALID"
        Me.CTERMINALID.Name = "CTERMINALID"
        Me.CTERMINALID.OptionsFilter.AllowFilter = False
        Me.CTERMINALID.Visible = True
        Me.CTERMINALID.VisibleIndex = 1
        Me.CTERMINALID.Width = 111
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.GridColumn1.AppearanceCell.Options.UseFont = True
        Me.GridColumn1.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.GridColumn1.AppearanceHeader.Options.UseFont = True
        Me.GridColumn1.Caption = "LD Firm Code"
        Me.GridColumn1.FieldName = "CFIRMNUMBER"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 2
        Me.GridColumn1.Width = 111
        '
        'CBRANCHCODE
        '
        Me.CBRANCHCODE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CBRANCHCODE.AppearanceCell.Options.UseFont = True
        Me.CBRANCHCODE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CBRANCHCODE.AppearanceHeader.Options.UseFont = True
        Me.CBRANCHCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CBRANCHCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CBRANCHCODE.Caption = "Branch Code"
        Me.CBRANCHCODE.FieldName = "CBRANCHCODE"
        Me.CBRANCHCODE.Name = "CBRANCHCODE"
        Me.CBRANCHCODE.OptionsFilter.AllowFilter = False
        Me.CBRANCHCODE.Visible = True
        Me.CBRANCHCODE.VisibleIndex = 3
        Me.CBRANCHCODE.Width = 102
        '
        'CFAMILYCODE
        '
        Me.CFAMILYCODE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CFAMILYCODE.AppearanceCell.Options.UseFont = True
        Me.CFAMILYCODE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CFAMILYCODE.AppearanceHeader.Options.UseFont = True
        Me.CFAMILYCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CFAMILYCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CFAMILYCODE.Caption = "Family Code"
        Me.CFAMILYCODE.FieldName = "CFAMILYCODE"
        Me.CFAMILYCODE.Name = "CFAMILYCODE"
        Me.CFAMILYCODE.OptionsFilter.AllowFilter = False
        Me.CFAMILYCODE.Visible = True
        Me.CFAMILYCODE.VisibleIndex = 4
        Me.CFAMILYCODE.Width = 90
        '
        'CSUBCODE
        '
        Me.CSUBCODE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CSUBCODE.AppearanceCell.Options.UseFont = True
        Me.CSUBCODE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CSUBCODE.AppearanceHeader.Options.UseFont = True
        Me.CSUBCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CSUBCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CSUBCODE.Caption = "Sub Code"
        Me.CSUBCODE.FieldName = "CSUBCODE"
        Me.CSUBCODE.Name = "CSUBCODE"
        Me.CSUBCODE.OptionsFilter.AllowFilter = False
        Me.CSUBCODE.Visible = True
        Me.CSUBCODE.VisibleIndex = 5
        Me.CSUBCODE.Width = 109
        '
        'NCOMMONCLIENTNUMBER
        '
        Me.NCOMMONCLIENTNUMBER.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.NCOMMONCLIENTNUMBER.AppearanceCell.Options.UseFont = True
        Me.NCOMMONCLIENTNUMBER.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.NCOMMONCLIENTNUMBER.AppearanceHeader.Options.UseFont = True
        Me.NCOMMONCLIENTNUMBER.AppearanceHeader.Options.UseTextOptions = True
        Me.NCOMMONCLIENTNUMBER.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.NCOMMONCLIENTNUMBER.Caption = "CCNumber"
        Me.NCOMMONCLIENTNUMBER.FieldName = "NCOMMONCLIENTNUMBER"
        Me.NCOMMONCLIENTNUMBER.Name = "NCOMMONCLIENTNUMBER"
        Me.NCOMMONCLIENTNUMBER.OptionsFilter.AllowFilter = False
        Me.NCOMMONCLIENTNUMBER.Visible = True
        Me.NCOMMONCLIENTNUMBER.VisibleIndex = 6
        Me.NCOMMONCLIENTNUMBER.Width = 126
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.GridColumn3.AppearanceCell.Options.UseFont = True
        Me.GridColumn3.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.GridColumn3.AppearanceHeader.Options.UseFont = True
        Me.GridColumn3.Caption = "Client Code"
        Me.GridColumn3.FieldName = "CCLIENTCODE"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 7
        Me.GridColumn3.Width = 149
        '
        'CMAKER
        '
        Me.CMAKER.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CMAKER.AppearanceCell.Options.UseFont = True
        Me.CMAKER.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CMAKER.AppearanceHeader.Options.UseFont = True
        Me.CMAKER.AppearanceHeader.Options.UseTextOptions = True
        Me.CMAKER.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CMAKER.Caption = "Maker"
        Me.CMAKER.FieldName = "CMAKER"
        Me.CMAKER.Name = "CMAKER"
        Me.CMAKER.OptionsFilter.AllowFilter = False
        Me.CMAKER.Visible = True
        Me.CMAKER.VisibleIndex = 8
        Me.CMAKER.Width = 151
        '
        'GrVwLDCDSL
        '
        Me.GrVwLDCDSL.Appearance.ColumnFilterButton.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrVwLDCDSL.Appearance.ColumnFilterButton.Options.UseFont = True
        Me.GrVwLDCDSL.ColumnPanelRowHeight = 30
        Me.GrVwLDCDSL.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CCDSLCLIENTCODE, Me.GridColumn2, Me.CCDSLSTATUS, Me.CCDSLSUBSTATUS, Me.CCDSLCUSTOMERCATEGORY, Me.DCDSLACCOUNTOPENINGDATE, Me.CCDSLCDSLBRANCHCODE, Me.CCDSLCDSLFAMILYCODE})
        Me.GrVwLDCDSL.GridControl = Me.GrConLDCDSL
        Me.GrVwLDCDSL.Name = "GrVwLDCDSL"
        Me.GrVwLDCDSL.OptionsDetail.AutoZoomDetail = True
        Me.GrVwLDCDSL.OptionsPrint.AutoWidth = False
        Me.GrVwLDCDSL.OptionsView.ColumnAutoWidth = False
        Me.GrVwLDCDSL.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.GrVwLDCDSL.OptionsView.ShowGroupPanel = False
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn2.AppearanceCell.Options.UseFont = True
        Me.GridColumn2.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn2.AppearanceHeader.Options.UseFont = True
        Me.GridColumn2.Caption = "CCN Number "
        Me.GridColumn2.FieldName = "NCOMMONCLIENTNUMBER"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 125
        '
        'GrConLDCDSL
        '
        Me.GrConLDCDSL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrConLDCDSL.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.GrConLDCDSL.Location = New System.Drawing.Point(0, 0)
        Me.GrConLDCDSL.MainView = Me.GrVwLDCDSL
        Me.GrConLDCDSL.Margin = New System.Windows.Forms.Padding(2)
        Me.GrConLDCDSL.Name = "GrConLDCDSL"
        Me.GrConLDCDSL.Size = New System.Drawing.Size(921, 186)
        Me.GrConLDCDSL.TabIndex = 260
        Me.GrConLDCDSL.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GrVwLDCDSL, Me.GridView5})
        '
        'GridView5
        '
        Me.GridView5.GridControl = Me.GrConLDCDSL
        Me.GridView5.Name = "GridView5"
        Me.GridView5.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Never
        '
        'XtraTabPage2
        '
        Me.XtraTabPage2.Controls.Add(Me.GrConLDCDSL)
        Me.XtraTabPage2.Margin = New System.Windows.Forms.Padding(2)
        Me.XtraTabPage2.Name = "XtraTabPage2"
        Me.XtraTabPage2.Size = New System.Drawing.Size(921, 186)
        Me.XtraTabPage2.Text = "LD CDSL"
        '
        'CNSDLFAMILYCODE
        '
        Me.CNSDLFAMILYCODE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CNSDLFAMILYCODE.AppearanceCell.Options.UseFont = True
        Me.CNSDLFAMILYCODE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CNSDLFAMILYCODE.AppearanceHeader.Options.UseFont = True
        Me.CNSDLFAMILYCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CNSDLFAMILYCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CNSDLFAMILYCODE.Caption = "Family"
        Me.CNSDLFAMILYCODE.FieldName = "CFAMILYCODE"
        Me.CNSDLFAMILYCODE.Name = "CNSDLFAMILYCODE"
        Me.CNSDLFAMILYCODE.OptionsFilter.AllowFilter = False
        Me.CNSDLFAMILYCODE.Visible = True
        Me.CNSDLFAMILYCODE.VisibleIndex = 7
        Me.CNSDLFAMILYCODE.Width = 134
        '
        'CNSDLBRANCHCODE
        '
        Me.CNSDLBRANCHCODE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CNSDLBRANCHCODE.AppearanceCell.Options.UseFont = True
        Me.CNSDLBRANCHCODE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CNSDLBRANCHCODE.AppearanceHeader.Options.UseFont = True
        Me.CNSDLBRANCHCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CNSDLBRANCHCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CNSDLBRANCHCODE.Caption = "Branch"
        Me.CNSDLBRANCHCODE.FieldName = "CBRANCHCODE"
        Me.CNSDLBRANCHCODE.Name = "CNSDLBRANCHCODE"
        Me.CNSDLBRANCHCODE.OptionsFilter.AllowFilter = False
        Me.CNSDLBRANCHCODE.Visible = True
        Me.CNSDLBRANCHCODE.VisibleIndex = 6
        Me.CNSDLBRANCHCODE.Width = 157
        '
        'lblRecordsTransmitted
        '
        Me.lblRecordsTransmitted.Location = New System.Drawing.Point(441, 29)
        Me.lblRecordsTransmitted.Margin = New System.Windows.Forms.Padding(2)
        Me.lblRecordsTransmitted.Name = "lblRecordsTransmitted"
        Me.lblRecordsTransmitted.Size = New System.Drawing.Size(133, 16)
        Me.lblRecordsTransmitted.StyleController = Me.stccLabelController
        Me.lblRecordsTransmitted.TabIndex = 275
        Me.lblRecordsTransmitted.Text = "Records Transmitted :"
        '
        'DNSDLACCOUNTOPENINGDATE
        '
        Me.DNSDLACCOUNTOPENINGDATE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DNSDLACCOUNTOPENINGDATE.AppearanceCell.Options.UseFont = True
        Me.DNSDLACCOUNTOPENINGDATE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DNSDLACCOUNTOPENINGDATE.AppearanceHeader.Options.UseFont = True
        Me.DNSDLACCOUNTOPENINGDATE.AppearanceHeader.Options.UseTextOptions = True
        Me.DNSDLACCOUNTOPENINGDATE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.DNSDLACCOUNTOPENINGDATE.Caption = "Opening Date"
        Me.DNSDLACCOUNTOPENINGDATE.FieldName = "DACCOUNTOPENINGDATE"
        Me.DNSDLACCOUNTOPENINGDATE.Name = "DNSDLACCOUNTOPENINGDATE"
        Me.DNSDLACCOUNTOPENINGDATE.OptionsFilter.AllowFilter = False
        Me.DNSDLACCOUNTOPENINGDATE.Visible = True
        Me.DNSDLACCOUNTOPENINGDATE.VisibleIndex = 5
        Me.DNSDLACCOUNTOPENINGDATE.Width = 149
        '
        'GridView4
        '
        Me.GridView4.GridControl = Me.GrConLDNSDL
        Me.GridView4.Name = "GridView4"
        Me.GridView4.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Never
        '
        'GrConLDNSDL
        '
        Me.GrConLDNSDL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrConLDNSDL.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.GrConLDNSDL.Location = New System.Drawing.Point(0, 0)
        Me.GrConLDNSDL.MainView = Me.GrVwLDNSDL
        Me.GrConLDNSDL.Margin = New System.Windows.Forms.Padding(2)
        Me.GrConLDNSDL.Name = "GrConLDNSDL"
        Me.GrConLDNSDL.Size = New System.Drawing.Size(921, 186)
        Me.GrConLDNSDL.TabIndex = 261
        Me.GrConLDNSDL.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GrVwLDNSDL, Me.GridView4})
        '
        'GrVwLDNSDL
        '
        Me.GrVwLDNSDL.Appearance.ColumnFilterButton.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrVwLDNSDL.Appearance.ColumnFilterButton.Options.UseFont = True
        Me.GrVwLDNSDL.ColumnPanelRowHeight = 30
        Me.GrVwLDNSDL.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CNSDLCLIENTCODE, Me.CNSDLSTATUS, Me.CNSDLSUBSTATUS, Me.CNSDLCUSTOMERCATEGORY, Me.DNSDLACCOUNTOPENINGDATE, Me.CNSDLBRANCHCODE, Me.CNSDLFAMILYCODE, Me.GridColumn4})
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
        Me.CNSDLCLIENTCODE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CNSDLCLIENTCODE.AppearanceCell.Options.UseFont = True
        Me.CNSDLCLIENTCODE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CNSDLCLIENTCODE.AppearanceHeader.Options.UseFont = True
        Me.CNSDLCLIENTCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CNSDLCLIENTCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CNSDLCLIENTCODE.Caption = "Client Code"
        Me.CNSDLCLIENTCODE.FieldName = "CCLIENTCODE"
        Me.CNSDLCLIENTCODE.Name = "CNSDLCLIENTCODE"
        Me.CNSDLCLIENTCODE.OptionsFilter.AllowFilter = False
        Me.CNSDLCLIENTCODE.Visible = True
        Me.CNSDLCLIENTCODE.VisibleIndex = 0
        Me.CNSDLCLIENTCODE.Width = 110
        '
        'CNSDLSTATUS
        '
        Me.CNSDLSTATUS.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CNSDLSTATUS.AppearanceCell.Options.UseFont = True
        Me.CNSDLSTATUS.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CNSDLSTATUS.AppearanceHeader.Options.UseFont = True
        Me.CNSDLSTATUS.AppearanceHeader.Options.UseTextOptions = True
        Me.CNSDLSTATUS.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CNSDLSTATUS.Caption = "Status"
        Me.CNSDLSTATUS.FieldName = "CSTATUS"
        Me.CNSDLSTATUS.Name = "CNSDLSTATUS"
        Me.CNSDLSTATUS.OptionsFilter.AllowFilter = False
        Me.CNSDLSTATUS.Visible = True
        Me.CNSDLSTATUS.VisibleIndex = 2
        Me.CNSDLSTATUS.Width = 133
        '
        'CNSDLSUBSTATUS
        '
        Me.CNSDLSUBSTATUS.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CNSDLSUBSTATUS.AppearanceCell.Options.UseFont = True
        Me.CNSDLSUBSTATUS.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CNSDLSUBSTATUS.AppearanceHeader.Options.UseFont = True
        Me.CNSDLSUBSTATUS.AppearanceHeader.Options.UseTextOptions = True
        Me.CNSDLSUBSTATUS.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CNSDLSUBSTATUS.Caption = "Sub Status"
        Me.CNSDLSUBSTATUS.FieldName = "CSUBSTATUS"
        Me.CNSDLSUBSTATUS.Name = "CNSDLSUBSTATUS"
        Me.CNSDLSUBSTATUS.OptionsFilter.AllowFilter = False
        Me.CNSDLSUBSTATUS.Visible = True
        Me.CNSDLSUBSTATUS.VisibleIndex = 3
        Me.CNSDLSUBSTATUS.Width = 151
        '
        'CNSDLCUSTOMERCATEGORY
        '
        Me.CNSDLCUSTOMERCATEGORY.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CNSDLCUSTOMERCATEGORY.AppearanceCell.Options.UseFont = True
        Me.CNSDLCUSTOMERCATEGORY.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CNSDLCUSTOMERCATEGORY.AppearanceHeader.Options.UseFont = True
        Me.CNSDLCUSTOMERCATEGORY.AppearanceHeader.Options.UseTextOptions = True
        Me.CNSDLCUSTOMERCATEGORY.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CNSDLCUSTOMERCATEGORY.Caption = "Category"
        Me.CNSDLCUSTOMERCATEGORY.FieldName = "CCUSTOMERCATEGORY"
        Me.CNSDLCUSTOMERCATEGORY.Name = "CNSDLCUSTOMERCATEGORY"
        Me.CNSDLCUSTOMERCATEGORY.OptionsFilter.AllowFilter = False
        Me.CNSDLCUSTOMERCATEGORY.Visible = True
        Me.CNSDLCUSTOMERCATEGORY.VisibleIndex = 4
        Me.CNSDLCUSTOMERCATEGORY.Width = 130
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn4.AppearanceCell.Options.UseFont = True
        Me.GridColumn4.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn4.AppearanceHeader.Options.UseFont = True
        Me.GridColumn4.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn4.Caption = "Cl Number"
        Me.GridColumn4.FieldName = "NCOMMONCLIENTNUMBER"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 1
        Me.GridColumn4.Width = 100
        '
        'XtraTabPage3
        '
        Me.XtraTabPage3.Controls.Add(Me.GrConLDNSDL)
        Me.XtraTabPage3.Margin = New System.Windows.Forms.Padding(2)
        Me.XtraTabPage3.Name = "XtraTabPage3"
        Me.XtraTabPage3.Size = New System.Drawing.Size(921, 186)
        Me.XtraTabPage3.Text = "LD NSDL"
        '
        'grpCDSLPOASignature
        '
        Me.grpCDSLPOASignature.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCDSLPOASignature.Appearance.Options.UseFont = True
        Me.grpCDSLPOASignature.Appearance.Options.UseTextOptions = True
        Me.grpCDSLPOASignature.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grpCDSLPOASignature.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCDSLPOASignature.AppearanceCaption.Options.UseFont = True
        Me.grpCDSLPOASignature.Controls.Add(Me.picPOASignature)
        Me.grpCDSLPOASignature.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpCDSLPOASignature.Location = New System.Drawing.Point(0, 0)
        Me.grpCDSLPOASignature.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.grpCDSLPOASignature.Name = "grpCDSLPOASignature"
        Me.grpCDSLPOASignature.Size = New System.Drawing.Size(349, 124)
        Me.grpCDSLPOASignature.TabIndex = 272
        Me.grpCDSLPOASignature.Text = "CDSL POA Signature"
        '
        'picPOASignature
        '
        Me.picPOASignature.Cursor = System.Windows.Forms.Cursors.Default
        Me.picPOASignature.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picPOASignature.Location = New System.Drawing.Point(2, 23)
        Me.picPOASignature.Margin = New System.Windows.Forms.Padding(2)
        Me.picPOASignature.Name = "picPOASignature"
        Me.picPOASignature.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picPOASignature.Properties.Appearance.Options.UseFont = True
        Me.picPOASignature.Properties.ReadOnly = True
        Me.picPOASignature.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.picPOASignature.Size = New System.Drawing.Size(345, 99)
        Me.picPOASignature.TabIndex = 0
        '
        'grpCDSLAccountSignature
        '
        Me.grpCDSLAccountSignature.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCDSLAccountSignature.Appearance.Options.UseFont = True
        Me.grpCDSLAccountSignature.Appearance.Options.UseTextOptions = True
        Me.grpCDSLAccountSignature.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grpCDSLAccountSignature.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCDSLAccountSignature.AppearanceCaption.Options.UseFont = True
        Me.grpCDSLAccountSignature.Controls.Add(Me.picCDSLBoSignature)
        Me.grpCDSLAccountSignature.Controls.Add(Me.picNSDLBoSignature)
        Me.grpCDSLAccountSignature.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpCDSLAccountSignature.Location = New System.Drawing.Point(0, 0)
        Me.grpCDSLAccountSignature.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.grpCDSLAccountSignature.Name = "grpCDSLAccountSignature"
        Me.grpCDSLAccountSignature.Size = New System.Drawing.Size(349, 150)
        Me.grpCDSLAccountSignature.TabIndex = 271
        Me.grpCDSLAccountSignature.Text = "CDSL and  NSDL Bo Signature"
        '
        'picCDSLBoSignature
        '
        Me.picCDSLBoSignature.Cursor = System.Windows.Forms.Cursors.Default
        Me.picCDSLBoSignature.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picCDSLBoSignature.Location = New System.Drawing.Point(2, 23)
        Me.picCDSLBoSignature.Margin = New System.Windows.Forms.Padding(2)
        Me.picCDSLBoSignature.Name = "picCDSLBoSignature"
        Me.picCDSLBoSignature.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picCDSLBoSignature.Properties.Appearance.Options.UseFont = True
        Me.picCDSLBoSignature.Properties.ReadOnly = True
        Me.picCDSLBoSignature.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.picCDSLBoSignature.Size = New System.Drawing.Size(181, 125)
        Me.picCDSLBoSignature.TabIndex = 2
        '
        'picNSDLBoSignature
        '
        Me.picNSDLBoSignature.Cursor = System.Windows.Forms.Cursors.Default
        Me.picNSDLBoSignature.Dock = System.Windows.Forms.DockStyle.Right
        Me.picNSDLBoSignature.Location = New System.Drawing.Point(183, 23)
        Me.picNSDLBoSignature.Margin = New System.Windows.Forms.Padding(2)
        Me.picNSDLBoSignature.Name = "picNSDLBoSignature"
        Me.picNSDLBoSignature.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picNSDLBoSignature.Properties.Appearance.Options.UseFont = True
        Me.picNSDLBoSignature.Properties.ReadOnly = True
        Me.picNSDLBoSignature.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Zoom
        Me.picNSDLBoSignature.Size = New System.Drawing.Size(164, 125)
        Me.picNSDLBoSignature.TabIndex = 1
        '
        'nchkTransmitAll
        '
        Me.nchkTransmitAll.Location = New System.Drawing.Point(316, 17)
        Me.nchkTransmitAll.Margin = New System.Windows.Forms.Padding(2)
        Me.nchkTransmitAll.Name = "nchkTransmitAll"
        Me.nchkTransmitAll.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.nchkTransmitAll.Properties.Appearance.Options.UseBackColor = True
        Me.nchkTransmitAll.Properties.Caption = "Transmit All"
        Me.nchkTransmitAll.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.nchkTransmitAll.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.nchkTransmitAll.Size = New System.Drawing.Size(107, 20)
        Me.nchkTransmitAll.StyleController = Me.stccCheckController
        Me.nchkTransmitAll.TabIndex = 270
        Me.nchkTransmitAll.Tag = ""
        '
        'cmdExit
        '
        Me.cmdExit.ImageOptions.Image = CType(resources.GetObject("cmdExit.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdExit.ImageOptions.ImageIndex = 4
        Me.cmdExit.ImageOptions.ImageList = Me.ImgTransmitClient
        Me.cmdExit.Location = New System.Drawing.Point(128, 11)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(36, 30)
        Me.cmdExit.TabIndex = 269
        Me.cmdExit.ToolTip = "Ctrl + X - Click to Exit"
        '
        'ImgTransmitClient
        '
        Me.ImgTransmitClient.ImageSize = New System.Drawing.Size(24, 24)
        Me.ImgTransmitClient.ImageStream = CType(resources.GetObject("ImgTransmitClient.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImgTransmitClient.Images.SetKeyName(0, "LD_REFRESH.png")
        Me.ImgTransmitClient.Images.SetKeyName(1, "LD_SAVE.png")
        Me.ImgTransmitClient.Images.SetKeyName(2, "LD_SEARCH.png")
        Me.ImgTransmitClient.Images.SetKeyName(3, "LD_EXCEL.png")
        Me.ImgTransmitClient.Images.SetKeyName(4, "NEW EXIT 24-1.png")
        Me.ImgTransmitClient.Images.SetKeyName(5, "LD_EXPORT.png")
        Me.ImgTransmitClient.Images.SetKeyName(6, "new_transmit5.png")
        '
        'cmdExcel
        '
        Me.cmdExcel.ImageOptions.Image = CType(resources.GetObject("cmdExcel.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdExcel.ImageOptions.ImageIndex = 3
        Me.cmdExcel.ImageOptions.ImageList = Me.ImgTransmitClient
        Me.cmdExcel.Location = New System.Drawing.Point(88, 11)
        Me.cmdExcel.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(36, 30)
        Me.cmdExcel.TabIndex = 268
        Me.cmdExcel.ToolTip = "Ctrl + C - Click to Excel"
        '
        'cmdSave
        '
        Me.cmdSave.ImageOptions.Image = CType(resources.GetObject("cmdSave.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdSave.ImageOptions.ImageIndex = 6
        Me.cmdSave.ImageOptions.ImageList = Me.ImgTransmitClient
        Me.cmdSave.Location = New System.Drawing.Point(48, 11)
        Me.cmdSave.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(36, 30)
        Me.cmdSave.TabIndex = 266
        Me.cmdSave.ToolTip = "Ctrl + S - Click to Save"
        '
        'cmdRefresh
        '
        Me.cmdRefresh.ImageOptions.Image = CType(resources.GetObject("cmdRefresh.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdRefresh.ImageOptions.ImageIndex = 0
        Me.cmdRefresh.ImageOptions.ImageList = Me.ImgTransmitClient
        Me.cmdRefresh.Location = New System.Drawing.Point(8, 11)
        Me.cmdRefresh.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(36, 30)
        Me.cmdRefresh.TabIndex = 265
        Me.cmdRefresh.ToolTip = "Ctrl + R - Click to Refresh"
        '
        'XtraTabPage1
        '
        Me.XtraTabPage1.Controls.Add(Me.GrConLDBackOffice)
        Me.XtraTabPage1.Margin = New System.Windows.Forms.Padding(2)
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.Size = New System.Drawing.Size(1031, 186)
        Me.XtraTabPage1.Text = "LD Back Office"
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XtraTabControl1.Appearance.Options.UseFont = True
        Me.XtraTabControl1.AppearancePage.Header.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XtraTabControl1.AppearancePage.Header.Options.UseFont = True
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.XtraTabControl1.Location = New System.Drawing.Point(0, 333)
        Me.XtraTabControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPage1
        Me.XtraTabControl1.Size = New System.Drawing.Size(1037, 215)
        Me.XtraTabControl1.TabIndex = 274
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1, Me.XtraTabPage2, Me.XtraTabPage3})
        '
        'lblTotalRecords
        '
        Me.lblTotalRecords.Location = New System.Drawing.Point(441, 8)
        Me.lblTotalRecords.Margin = New System.Windows.Forms.Padding(2)
        Me.lblTotalRecords.Name = "lblTotalRecords"
        Me.lblTotalRecords.Size = New System.Drawing.Size(90, 16)
        Me.lblTotalRecords.StyleController = Me.stccLabelController
        Me.lblTotalRecords.TabIndex = 276
        Me.lblTotalRecords.Text = "Total Records :"
        '
        'cmdJvTransfer
        '
        Me.cmdJvTransfer.ImageOptions.Image = CType(resources.GetObject("cmdJvTransfer.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdJvTransfer.ImageOptions.ImageIndex = 5
        Me.cmdJvTransfer.ImageOptions.ImageList = Me.ImgTransmitClient
        Me.cmdJvTransfer.Location = New System.Drawing.Point(168, 11)
        Me.cmdJvTransfer.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdJvTransfer.Name = "cmdJvTransfer"
        Me.cmdJvTransfer.Size = New System.Drawing.Size(36, 30)
        Me.cmdJvTransfer.TabIndex = 278
        Me.cmdJvTransfer.ToolTip = "Ctrl + J - Click for JV Transfer"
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
        Me.ImageCollectionNew.InsertGalleryImage("up_16x16.png", "images/navigation/up_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/navigation/up_16x16.png"), 5)
        Me.ImageCollectionNew.Images.SetKeyName(5, "up_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("assignto_16x16.png", "images/people/assignto_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/people/assignto_16x16.png"), 6)
        Me.ImageCollectionNew.Images.SetKeyName(6, "assignto_16x16.png")
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.PanelControl2)
        Me.PanelControl1.Controls.Add(Me.lblRecordsTransmitted)
        Me.PanelControl1.Controls.Add(Me.lblAccountType)
        Me.PanelControl1.Controls.Add(Me.leAcctType)
        Me.PanelControl1.Controls.Add(Me.nchkTransmitAll)
        Me.PanelControl1.Controls.Add(Me.lblTotalRecords)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1037, 54)
        Me.PanelControl1.TabIndex = 279
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.cmdExit)
        Me.PanelControl2.Controls.Add(Me.cmdJvTransfer)
        Me.PanelControl2.Controls.Add(Me.cmdRefresh)
        Me.PanelControl2.Controls.Add(Me.cmdSave)
        Me.PanelControl2.Controls.Add(Me.cmdExcel)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl2.Location = New System.Drawing.Point(823, 2)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(212, 50)
        Me.PanelControl2.TabIndex = 0
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 54)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.grConTransmit)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.SplitContainerControl2)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(1037, 279)
        Me.SplitContainerControl1.SplitterPosition = 683
        Me.SplitContainerControl1.TabIndex = 280
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'grConTransmit
        '
        Me.grConTransmit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConTransmit.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConTransmit.Location = New System.Drawing.Point(0, 0)
        Me.grConTransmit.MainView = Me.grVwTransmit
        Me.grConTransmit.Margin = New System.Windows.Forms.Padding(2)
        Me.grConTransmit.Name = "grConTransmit"
        Me.grConTransmit.Size = New System.Drawing.Size(683, 279)
        Me.grConTransmit.TabIndex = 274
        Me.grConTransmit.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwTransmit, Me.GridView2})
        '
        'grVwTransmit
        '
        Me.grVwTransmit.ColumnPanelRowHeight = 30
        Me.grVwTransmit.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CCLIENTCODE, Me.CCLIENTNAME, Me.CCHK1, Me.Status, Me.commonno, Me.Actype, Me.Tdate, Me.SUCCESS})
        Me.grVwTransmit.GridControl = Me.grConTransmit
        Me.grVwTransmit.Name = "grVwTransmit"
        Me.grVwTransmit.OptionsBehavior.AllowIncrementalSearch = True
        Me.grVwTransmit.OptionsDetail.AutoZoomDetail = True
        Me.grVwTransmit.OptionsPrint.AutoWidth = False
        Me.grVwTransmit.OptionsView.ColumnAutoWidth = False
        Me.grVwTransmit.OptionsView.ShowGroupPanel = False
        '
        'CCLIENTCODE
        '
        Me.CCLIENTCODE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCLIENTCODE.AppearanceCell.Options.UseFont = True
        Me.CCLIENTCODE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCLIENTCODE.AppearanceHeader.Options.UseFont = True
        Me.CCLIENTCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CCLIENTCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCLIENTCODE.Caption = "Code"
        Me.CCLIENTCODE.FieldName = "CCLIENTCODE"
        Me.CCLIENTCODE.Name = "CCLIENTCODE"
        Me.CCLIENTCODE.Visible = True
        Me.CCLIENTCODE.VisibleIndex = 0
        Me.CCLIENTCODE.Width = 100
        '
        'CCLIENTNAME
        '
        Me.CCLIENTNAME.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCLIENTNAME.AppearanceCell.Options.UseFont = True
        Me.CCLIENTNAME.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCLIENTNAME.AppearanceHeader.Options.UseFont = True
        Me.CCLIENTNAME.AppearanceHeader.Options.UseTextOptions = True
        Me.CCLIENTNAME.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCLIENTNAME.Caption = "Client Name"
        Me.CCLIENTNAME.FieldName = "CCLIENTNAME"
        Me.CCLIENTNAME.Name = "CCLIENTNAME"
        Me.CCLIENTNAME.Visible = True
        Me.CCLIENTNAME.VisibleIndex = 1
        Me.CCLIENTNAME.Width = 350
        '
        'CCHK1
        '
        Me.CCHK1.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCHK1.AppearanceCell.Options.UseFont = True
        Me.CCHK1.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCHK1.AppearanceHeader.Options.UseFont = True
        Me.CCHK1.AppearanceHeader.Options.UseTextOptions = True
        Me.CCHK1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCHK1.Caption = "Transmit"
        Me.CCHK1.ColumnEdit = Me.RepositoryTransmit
        Me.CCHK1.FieldName = "CCHK1"
        Me.CCHK1.Name = "CCHK1"
        Me.CCHK1.Visible = True
        Me.CCHK1.VisibleIndex = 2
        Me.CCHK1.Width = 198
        '
        'Status
        '
        Me.Status.Caption = "Status"
        Me.Status.FieldName = "STATUS"
        Me.Status.Name = "Status"
        '
        'commonno
        '
        Me.commonno.Caption = "commonno"
        Me.commonno.FieldName = "NCOMMONCLIENTNUMBER"
        Me.commonno.Name = "commonno"
        '
        'Actype
        '
        Me.Actype.Caption = "Actype"
        Me.Actype.FieldName = "NACCOUNTTYPE"
        Me.Actype.Name = "Actype"
        '
        'Tdate
        '
        Me.Tdate.Caption = "Tdate"
        Me.Tdate.FieldName = "TDATE"
        Me.Tdate.Name = "Tdate"
        '
        'SUCCESS
        '
        Me.SUCCESS.Caption = "Success"
        Me.SUCCESS.Name = "SUCCESS"
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.grConTransmit
        Me.GridView2.Name = "GridView2"
        Me.GridView2.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Never
        '
        'SplitContainerControl2
        '
        Me.SplitContainerControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl2.Horizontal = False
        Me.SplitContainerControl2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerControl2.Name = "SplitContainerControl2"
        '
        'SplitContainerControl2.Panel1
        '
        Me.SplitContainerControl2.Panel1.Controls.Add(Me.grpCDSLAccountSignature)
        Me.SplitContainerControl2.Panel1.Text = "Panel1"
        '
        'SplitContainerControl2.Panel2
        '
        Me.SplitContainerControl2.Panel2.Controls.Add(Me.grpCDSLPOASignature)
        Me.SplitContainerControl2.Panel2.Text = "Panel2"
        Me.SplitContainerControl2.Size = New System.Drawing.Size(349, 279)
        Me.SplitContainerControl2.SplitterPosition = 150
        Me.SplitContainerControl2.TabIndex = 0
        Me.SplitContainerControl2.Text = "SplitContainerControl2"
        '
        'frmClientTransmit
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1037, 548)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "frmClientTransmit"
        Me.Text = "Transmit Client Details"
        CType(Me.RepositoryTransmit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leAcctType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccCheckController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrConLDBackOffice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrVwLDBackOffice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrVwLDCDSL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrConLDCDSL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage2.ResumeLayout(False)
        CType(Me.GridView4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrConLDNSDL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrVwLDNSDL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage3.ResumeLayout(False)
        CType(Me.grpCDSLPOASignature, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCDSLPOASignature.ResumeLayout(False)
        CType(Me.picPOASignature.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpCDSLAccountSignature, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCDSLAccountSignature.ResumeLayout(False)
        CType(Me.picCDSLBoSignature.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picNSDLBoSignature.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nchkTransmitAll.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgTransmitClient, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage1.ResumeLayout(False)
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.grConTransmit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwTransmit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
