Partial Class frmUploadDocuments
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUploadDocuments))
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.grpView = New DevExpress.XtraEditors.GroupControl()
        Me.grConClientList = New DevExpress.XtraGrid.GridControl()
        Me.grVwClientList = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.COWNCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCLIENTCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCLIENTNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CDOCDESC = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PDOC = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepDocument = New DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit()
        Me.CFILENAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DMODIFYDATE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NCOMMONCLIENTNUMBER = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NDOCUMENTID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NHOLDER = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CPANNUMBER = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grpUpload = New DevExpress.XtraEditors.GroupControl()
        Me.pnlModifyFilter = New DevExpress.XtraEditors.PanelControl()
        Me.ctxtTranNumber = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.ddptodt = New DevExpress.XtraEditors.DateEdit()
        Me.ddpfromdt = New DevExpress.XtraEditors.DateEdit()
        Me.lblPoaPanNumber = New DevExpress.XtraEditors.LabelControl()
        Me.lePoaPanNumber = New DevExpress.XtraEditors.LookUpEdit()
        Me.chkEkycDoc = New DevExpress.XtraEditors.CheckEdit()
        Me.cmdImageEdit = New DevExpress.XtraEditors.SimpleButton()
        Me.PnlHolder = New DevExpress.XtraEditors.PanelControl()
        Me.cboHolderNo = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.chkCKYCDocument = New DevExpress.XtraEditors.CheckEdit()
        Me.cmdRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.leActype = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.leDocId = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.btnLoadDoc = New DevExpress.XtraEditors.ButtonEdit()
        Me.pcDocument = New DevExpress.XtraEditors.PopupContainerEdit()
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtClientName = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtClientCode = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.grpView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpView.SuspendLayout()
        CType(Me.grConClientList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwClientList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepDocument, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpUpload, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpUpload.SuspendLayout()
        CType(Me.pnlModifyFilter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlModifyFilter.SuspendLayout()
        CType(Me.ctxtTranNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddptodt.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddptodt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpfromdt.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpfromdt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lePoaPanNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkEkycDoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PnlHolder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlHolder.SuspendLayout()
        CType(Me.cboHolderNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCKYCDocument.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leActype.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leDocId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnLoadDoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pcDocument.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtClientName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtClientCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.grpView)
        Me.PanelControl1.Controls.Add(Me.grpUpload)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1167, 463)
        Me.PanelControl1.TabIndex = 0
        '
        'grpView
        '
        Me.grpView.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpView.AppearanceCaption.Options.UseFont = True
        Me.grpView.Controls.Add(Me.grConClientList)
        Me.grpView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpView.Location = New System.Drawing.Point(2, 133)
        Me.grpView.Margin = New System.Windows.Forms.Padding(2)
        Me.grpView.Name = "grpView"
        Me.grpView.Size = New System.Drawing.Size(1163, 328)
        Me.grpView.TabIndex = 133360
        Me.grpView.Text = "View Documents"
        '
        'grConClientList
        '
        Me.grConClientList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConClientList.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConClientList.Location = New System.Drawing.Point(2, 20)
        Me.grConClientList.MainView = Me.grVwClientList
        Me.grConClientList.Margin = New System.Windows.Forms.Padding(2)
        Me.grConClientList.Name = "grConClientList"
        Me.grConClientList.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepDocument})
        Me.grConClientList.Size = New System.Drawing.Size(1159, 306)
        Me.grConClientList.TabIndex = 0
        Me.grConClientList.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwClientList})
        '
        'grVwClientList
        '
        Me.grVwClientList.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.COWNCODE, Me.CCLIENTCODE, Me.CCLIENTNAME, Me.CDOCDESC, Me.PDOC, Me.CFILENAME, Me.DMODIFYDATE, Me.NCOMMONCLIENTNUMBER, Me.NDOCUMENTID, Me.NHOLDER, Me.CPANNUMBER})
        Me.grVwClientList.GridControl = Me.grConClientList
        Me.grVwClientList.Name = "grVwClientList"
        Me.grVwClientList.OptionsBehavior.Editable = False
        Me.grVwClientList.OptionsView.ShowAutoFilterRow = True
        Me.grVwClientList.OptionsView.ShowGroupPanel = False
        '
        'COWNCODE
        '
        Me.COWNCODE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.COWNCODE.AppearanceCell.Options.UseFont = True
        Me.COWNCODE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.COWNCODE.AppearanceHeader.Options.UseFont = True
        Me.COWNCODE.Caption = "CONTOSO BACK OFFICE CODE"
        Me.COWNCODE.FieldName = "COWNCODE"
        Me.COWNCODE.Name = "COWNCODE"
        Me.COWNCODE.Visible = True
        Me.COWNCODE.VisibleIndex = 0
        Me.COWNCODE.Width = 114
        '
        'CCLIENTCODE
        '
        Me.CCLIENTCODE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CCLIENTCODE.AppearanceCell.Options.UseFont = True
        Me.CCLIENTCODE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.CCLIENTCODE.AppearanceHeader.Options.UseFont = True
        Me.CCLIENTCODE.Caption = "CLIENT CODE"
        Me.CCLIENTCODE.FieldName = "CCLIENTCODE"
        Me.CCLIENTCODE.Name = "CCLIENTCODE"
        Me.CCLIENTCODE.Visible = True
        Me.CCLIENTCODE.VisibleIndex = 1
        Me.CCLIENTCODE.Width = 137
        '
        'CCLIENTNAME
        '
        Me.CCLIENTNAME.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CCLIENTNAME.AppearanceCell.Options.UseFont = True
        Me.CCLIENTNAME.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.CCLIENTNAME.AppearanceHeader.Options.UseFont = True
        Me.CCLIENTNAME.Caption = "CLIENT NAME"
        Me.CCLIENTNAME.FieldName = "CCLIENTNAME"
        Me.CCLIENTNAME.Name = "CCLIENTNAME"
        Me.CCLIENTNAME.Visible = True
        Me.CCLIENTNAME.VisibleIndex = 2
        Me.CCLIENTNAME.Width = 228
        '
        'CDOCDESC
        '
        Me.CDOCDESC.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CDOCDESC.AppearanceCell.Options.UseFont = True
        Me.CDOCDESC.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.CDOCDESC.AppearanceHeader.Options.UseFont = True
        Me.CDOCDESC.Caption = "DESCRIPTION"
        Me.CDOCDESC.FieldName = "CDOCUMENTDESCRIPTION"
        Me.CDOCDESC.Name = "CDOCDESC"
        Me.CDOCDESC.Visible = True
        Me.CDOCDESC.VisibleIndex = 3
        Me.CDOCDESC.Width = 137
        '
        'PDOC
        '
        Me.PDOC.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.PDOC.AppearanceCell.Options.UseFont = True
        Me.PDOC.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.PDOC.AppearanceHeader.Options.UseFont = True
        Me.PDOC.Caption = "DOCUMENT"
        Me.PDOC.ColumnEdit = Me.RepDocument
        Me.PDOC.FieldName = "PSCANNEDDOCUMENT"
        Me.PDOC.Name = "PDOC"
        Me.PDOC.Visible = True
        Me.PDOC.VisibleIndex = 4
        Me.PDOC.Width = 136
        '
        'RepDocument
        '
        Me.RepDocument.Name = "RepDocument"
        '
        'CFILENAME
        '
        Me.CFILENAME.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CFILENAME.AppearanceCell.Options.UseFont = True
        Me.CFILENAME.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.CFILENAME.AppearanceHeader.Options.UseFont = True
        Me.CFILENAME.Caption = "FILE NAME"
        Me.CFILENAME.FieldName = "CFILENAME"
        Me.CFILENAME.Name = "CFILENAME"
        Me.CFILENAME.Visible = True
        Me.CFILENAME.VisibleIndex = 5
        Me.CFILENAME.Width = 135
        '
        'DMODIFYDATE
        '
        Me.DMODIFYDATE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.DMODIFYDATE.AppearanceCell.Options.UseFont = True
        Me.DMODIFYDATE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.DMODIFYDATE.AppearanceHeader.Options.UseFont = True
        Me.DMODIFYDATE.Caption = "MODIFY DATE"
        Me.DMODIFYDATE.FieldName = "DMODIFYDATE"
        Me.DMODIFYDATE.Name = "DMODIFYDATE"
        Me.DMODIFYDATE.Visible = True
        Me.DMODIFYDATE.VisibleIndex = 6
        Me.DMODIFYDATE.Width = 134
        '
        'NCOMMONCLIENTNUMBER
        '
        Me.NCOMMONCLIENTNUMBER.Caption = "NCOMMONCLIENTNUMBER"
        Me.NCOMMONCLIENTNUMBER.FieldName = "NCOMMONCLIENTNUMBER"
        Me.NCOMMONCLIENTNUMBER.Name = "NCOMMONCLIENTNUMBER"
        '
        'NDOCUMENTID
        '
        Me.NDOCUMENTID.Caption = "NDOCUMENTID"
        Me.NDOCUMENTID.FieldName = "NDOCUMENTID"
        Me.NDOCUMENTID.Name = "NDOCUMENTID"
        '
        'NHOLDER
        '
        Me.NHOLDER.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NHOLDER.AppearanceCell.Options.UseFont = True
        Me.NHOLDER.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NHOLDER.AppearanceHeader.Options.UseFont = True
        Me.NHOLDER.Caption = "Holder"
        Me.NHOLDER.FieldName = "NHOLDER"
        Me.NHOLDER.Name = "NHOLDER"
        Me.NHOLDER.Visible = True
        Me.NHOLDER.VisibleIndex = 7
        '
        'CPANNUMBER
        '
        Me.CPANNUMBER.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CPANNUMBER.AppearanceCell.Options.UseFont = True
        Me.CPANNUMBER.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CPANNUMBER.AppearanceHeader.Options.UseFont = True
        Me.CPANNUMBER.Caption = "POA PAN Number"
        Me.CPANNUMBER.FieldName = "CPANNUMBER"
        Me.CPANNUMBER.Name = "CPANNUMBER"
        Me.CPANNUMBER.Visible = True
        Me.CPANNUMBER.VisibleIndex = 8
        '
        'grpUpload
        '
        Me.grpUpload.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpUpload.Appearance.Options.UseFont = True
        Me.grpUpload.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpUpload.AppearanceCaption.Options.UseFont = True
        Me.grpUpload.Controls.Add(Me.pnlModifyFilter)
        Me.grpUpload.Controls.Add(Me.lblPoaPanNumber)
        Me.grpUpload.Controls.Add(Me.lePoaPanNumber)
        Me.grpUpload.Controls.Add(Me.chkEkycDoc)
        Me.grpUpload.Controls.Add(Me.cmdImageEdit)
        Me.grpUpload.Controls.Add(Me.PnlHolder)
        Me.grpUpload.Controls.Add(Me.chkCKYCDocument)
        Me.grpUpload.Controls.Add(Me.cmdRefresh)
        Me.grpUpload.Controls.Add(Me.leActype)
        Me.grpUpload.Controls.Add(Me.LabelControl1)
        Me.grpUpload.Controls.Add(Me.leDocId)
        Me.grpUpload.Controls.Add(Me.LabelControl4)
        Me.grpUpload.Controls.Add(Me.btnLoadDoc)
        Me.grpUpload.Controls.Add(Me.pcDocument)
        Me.grpUpload.Controls.Add(Me.cmdExit)
        Me.grpUpload.Controls.Add(Me.cmdSave)
        Me.grpUpload.Controls.Add(Me.LabelControl3)
        Me.grpUpload.Controls.Add(Me.ctxtClientName)
        Me.grpUpload.Controls.Add(Me.ctxtClientCode)
        Me.grpUpload.Controls.Add(Me.LabelControl2)
        Me.grpUpload.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpUpload.Location = New System.Drawing.Point(2, 2)
        Me.grpUpload.Margin = New System.Windows.Forms.Padding(2)
        Me.grpUpload.Name = "grpUpload"
        Me.grpUpload.Size = New System.Drawing.Size(1163, 131)
        Me.grpUpload.TabIndex = 133359
        Me.grpUpload.Text = "Upload Documents"
        '
        'pnlModifyFilter
        '
        Me.pnlModifyFilter.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnlModifyFilter.Controls.Add(Me.ctxtTranNumber)
        Me.pnlModifyFilter.Controls.Add(Me.LabelControl9)
        Me.pnlModifyFilter.Controls.Add(Me.LabelControl8)
        Me.pnlModifyFilter.Controls.Add(Me.LabelControl7)
        Me.pnlModifyFilter.Controls.Add(Me.ddptodt)
        Me.pnlModifyFilter.Controls.Add(Me.ddpfromdt)
        Me.pnlModifyFilter.Location = New System.Drawing.Point(279, 23)
        Me.pnlModifyFilter.Name = "pnlModifyFilter"
        Me.pnlModifyFilter.Size = New System.Drawing.Size(502, 32)
        Me.pnlModifyFilter.TabIndex = 133381
        Me.pnlModifyFilter.Visible = False
        '
        'ctxtTranNumber
        '
        Me.ctxtTranNumber.Location = New System.Drawing.Point(408, 6)
        Me.ctxtTranNumber.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtTranNumber.Name = "ctxtTranNumber"
        Me.ctxtTranNumber.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtTranNumber.Properties.Appearance.Options.UseFont = True
        Me.ctxtTranNumber.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtTranNumber.Properties.MaxLength = 10
        Me.ctxtTranNumber.Size = New System.Drawing.Size(80, 20)
        Me.ctxtTranNumber.TabIndex = 2
        Me.ctxtTranNumber.ToolTip = "Press F2 For Help"
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.Location = New System.Drawing.Point(332, 9)
        Me.LabelControl9.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(40, 14)
        Me.LabelControl9.TabIndex = 133382
        Me.LabelControl9.Text = "Tran No"
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Location = New System.Drawing.Point(200, 9)
        Me.LabelControl8.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(13, 14)
        Me.LabelControl8.TabIndex = 1
        Me.LabelControl8.Text = "To"
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Location = New System.Drawing.Point(11, 9)
        Me.LabelControl7.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(69, 14)
        Me.LabelControl7.TabIndex = 0
        Me.LabelControl7.Text = "Modified Date"
        '
        'ddptodt
        '
        Me.ddptodt.AllowDrop = True
        Me.ddptodt.EditValue = New Date(CType(0, Long))
        Me.ddptodt.EnterMoveNextControl = True
        Me.ddptodt.Location = New System.Drawing.Point(218, 5)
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
        Me.ddptodt.TabIndex = 310
        '
        'ddpfromdt
        '
        Me.ddpfromdt.AllowDrop = True
        Me.ddpfromdt.EditValue = New Date(CType(0, Long))
        Me.ddpfromdt.EnterMoveNextControl = True
        Me.ddpfromdt.Location = New System.Drawing.Point(90, 5)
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
        Me.ddpfromdt.Size = New System.Drawing.Size(105, 23)
        Me.ddpfromdt.TabIndex = 309
        '
        'lblPoaPanNumber
        '
        Me.lblPoaPanNumber.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPoaPanNumber.Appearance.Options.UseFont = True
        Me.lblPoaPanNumber.Location = New System.Drawing.Point(279, 104)
        Me.lblPoaPanNumber.Name = "lblPoaPanNumber"
        Me.lblPoaPanNumber.Size = New System.Drawing.Size(87, 14)
        Me.lblPoaPanNumber.TabIndex = 133380
        Me.lblPoaPanNumber.Text = "POA PAN Number"
        Me.lblPoaPanNumber.Visible = False
        '
        'lePoaPanNumber
        '
        Me.lePoaPanNumber.Location = New System.Drawing.Point(375, 101)
        Me.lePoaPanNumber.Name = "lePoaPanNumber"
        Me.lePoaPanNumber.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lePoaPanNumber.Properties.NullText = ""
        Me.lePoaPanNumber.Size = New System.Drawing.Size(165, 20)
        Me.lePoaPanNumber.TabIndex = 8
        Me.lePoaPanNumber.Visible = False
        '
        'chkEkycDoc
        '
        Me.chkEkycDoc.Location = New System.Drawing.Point(559, 103)
        Me.chkEkycDoc.Margin = New System.Windows.Forms.Padding(2)
        Me.chkEkycDoc.Name = "chkEkycDoc"
        Me.chkEkycDoc.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEkycDoc.Properties.Appearance.Options.UseFont = True
        Me.chkEkycDoc.Properties.Caption = "EKYC Document"
        Me.chkEkycDoc.Size = New System.Drawing.Size(115, 19)
        Me.chkEkycDoc.TabIndex = 133378
        Me.chkEkycDoc.Visible = False
        '
        'cmdImageEdit
        '
        Me.cmdImageEdit.ImageOptions.Image = CType(resources.GetObject("cmdImageEdit.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdImageEdit.ImageOptions.ImageIndex = 1
        Me.cmdImageEdit.Location = New System.Drawing.Point(1039, 61)
        Me.cmdImageEdit.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdImageEdit.Name = "cmdImageEdit"
        Me.cmdImageEdit.Size = New System.Drawing.Size(36, 30)
        Me.cmdImageEdit.TabIndex = 9
        Me.cmdImageEdit.ToolTip = "Image Edit"
        '
        'PnlHolder
        '
        Me.PnlHolder.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PnlHolder.Controls.Add(Me.cboHolderNo)
        Me.PnlHolder.Controls.Add(Me.LabelControl6)
        Me.PnlHolder.Location = New System.Drawing.Point(143, 28)
        Me.PnlHolder.Name = "PnlHolder"
        Me.PnlHolder.Size = New System.Drawing.Size(118, 27)
        Me.PnlHolder.TabIndex = 133376
        '
        'cboHolderNo
        '
        Me.cboHolderNo.Location = New System.Drawing.Point(44, 2)
        Me.cboHolderNo.Name = "cboHolderNo"
        Me.cboHolderNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboHolderNo.Properties.Items.AddRange(New Object() {"1st", "2nd", "3rd"})
        Me.cboHolderNo.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cboHolderNo.Size = New System.Drawing.Size(63, 20)
        Me.cboHolderNo.TabIndex = 0
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Location = New System.Drawing.Point(4, 6)
        Me.LabelControl6.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(33, 14)
        Me.LabelControl6.TabIndex = 133375
        Me.LabelControl6.Text = "Holder"
        '
        'chkCKYCDocument
        '
        Me.chkCKYCDocument.Location = New System.Drawing.Point(12, 31)
        Me.chkCKYCDocument.Margin = New System.Windows.Forms.Padding(2)
        Me.chkCKYCDocument.Name = "chkCKYCDocument"
        Me.chkCKYCDocument.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCKYCDocument.Properties.Appearance.Options.UseFont = True
        Me.chkCKYCDocument.Properties.Caption = "C-KYC Document"
        Me.chkCKYCDocument.Size = New System.Drawing.Size(115, 19)
        Me.chkCKYCDocument.TabIndex = 0
        '
        'cmdRefresh
        '
        Me.cmdRefresh.ImageOptions.Image = CType(resources.GetObject("cmdRefresh.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdRefresh.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdRefresh.Location = New System.Drawing.Point(222, 97)
        Me.cmdRefresh.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(36, 30)
        Me.cmdRefresh.TabIndex = 7
        Me.cmdRefresh.Text = "Refresh"
        Me.cmdRefresh.ToolTip = "Click to Refresh the Data"
        '
        'leActype
        '
        Me.leActype.Location = New System.Drawing.Point(71, 101)
        Me.leActype.Margin = New System.Windows.Forms.Padding(2)
        Me.leActype.Name = "leActype"
        Me.leActype.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leActype.Properties.Appearance.Options.UseFont = True
        Me.leActype.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leActype.Properties.NullText = ""
        Me.leActype.Size = New System.Drawing.Size(142, 20)
        Me.leActype.TabIndex = 6
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(12, 103)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(45, 14)
        Me.LabelControl1.TabIndex = 133356
        Me.LabelControl1.Text = "A/c Type"
        '
        'leDocId
        '
        Me.leDocId.Location = New System.Drawing.Point(411, 68)
        Me.leDocId.Margin = New System.Windows.Forms.Padding(2)
        Me.leDocId.Name = "leDocId"
        Me.leDocId.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leDocId.Properties.Appearance.Options.UseFont = True
        Me.leDocId.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leDocId.Properties.NullText = ""
        Me.leDocId.Size = New System.Drawing.Size(104, 20)
        Me.leDocId.TabIndex = 3
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Location = New System.Drawing.Point(521, 71)
        Me.LabelControl4.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(55, 14)
        Me.LabelControl4.TabIndex = 133368
        Me.LabelControl4.Text = "Upload File"
        '
        'btnLoadDoc
        '
        Me.btnLoadDoc.Location = New System.Drawing.Point(580, 67)
        Me.btnLoadDoc.Margin = New System.Windows.Forms.Padding(2)
        Me.btnLoadDoc.Name = "btnLoadDoc"
        Me.btnLoadDoc.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadDoc.Properties.Appearance.Options.UseFont = True
        Me.btnLoadDoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.btnLoadDoc.Size = New System.Drawing.Size(244, 20)
        Me.btnLoadDoc.TabIndex = 4
        '
        'pcDocument
        '
        Me.pcDocument.Location = New System.Drawing.Point(828, 67)
        Me.pcDocument.Margin = New System.Windows.Forms.Padding(2)
        Me.pcDocument.Name = "pcDocument"
        Me.pcDocument.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pcDocument.Properties.Appearance.Options.UseFont = True
        Me.pcDocument.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.pcDocument.Size = New System.Drawing.Size(197, 20)
        Me.pcDocument.TabIndex = 5
        '
        'cmdExit
        '
        Me.cmdExit.ImageOptions.Image = CType(resources.GetObject("cmdExit.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdExit.ImageOptions.ImageIndex = 2
        Me.cmdExit.Location = New System.Drawing.Point(1118, 61)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(36, 30)
        Me.cmdExit.TabIndex = 11
        Me.cmdExit.ToolTip = "Exit (Ctrl+X)"
        '
        'cmdSave
        '
        Me.cmdSave.ImageOptions.Image = CType(resources.GetObject("cmdSave.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdSave.ImageOptions.ImageIndex = 1
        Me.cmdSave.Location = New System.Drawing.Point(1079, 61)
        Me.cmdSave.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(36, 30)
        Me.cmdSave.TabIndex = 10
        Me.cmdSave.ToolTip = "Save (Ctrl + S)"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Location = New System.Drawing.Point(370, 70)
        Me.LabelControl3.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(36, 14)
        Me.LabelControl3.TabIndex = 133361
        Me.LabelControl3.Text = "Doc. ID"
        '
        'ctxtClientName
        '
        Me.ctxtClientName.Location = New System.Drawing.Point(174, 67)
        Me.ctxtClientName.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtClientName.Name = "ctxtClientName"
        Me.ctxtClientName.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtClientName.Properties.Appearance.Options.UseFont = True
        Me.ctxtClientName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtClientName.Properties.ReadOnly = True
        Me.ctxtClientName.Size = New System.Drawing.Size(191, 20)
        Me.ctxtClientName.TabIndex = 2
        '
        'ctxtClientCode
        '
        Me.ctxtClientCode.Location = New System.Drawing.Point(71, 67)
        Me.ctxtClientCode.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtClientCode.Name = "ctxtClientCode"
        Me.ctxtClientCode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtClientCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtClientCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtClientCode.Properties.MaxLength = 10
        Me.ctxtClientCode.Size = New System.Drawing.Size(100, 20)
        Me.ctxtClientCode.TabIndex = 1
        Me.ctxtClientCode.ToolTip = "Press F2 For Help"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Location = New System.Drawing.Point(10, 71)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(58, 14)
        Me.LabelControl2.TabIndex = 133358
        Me.LabelControl2.Text = "Client Code"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.LabelControl5)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl2.Location = New System.Drawing.Point(0, 435)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(1167, 28)
        Me.PanelControl2.TabIndex = 1
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Location = New System.Drawing.Point(6, 8)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(229, 15)
        Me.LabelControl5.TabIndex = 0
        Me.LabelControl5.Text = "Press Delete on Row to Delete Document"
        '
        'frmUploadDocuments
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1167, 463)
        Me.Controls.Add(Me.PanelControl2)
        Me.Controls.Add(Me.PanelControl1)
        Me.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximumSize = New System.Drawing.Size(1225, 502)
        Me.MinimumSize = New System.Drawing.Size(921, 393)
        Me.Name = "frmUploadDocuments"
        Me.Text = "Upload & View Documents"
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.grpView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpView.ResumeLayout(False)
        CType(Me.grConClientList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwClientList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepDocument, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpUpload, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpUpload.ResumeLayout(False)
        Me.grpUpload.PerformLayout()
        CType(Me.pnlModifyFilter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlModifyFilter.ResumeLayout(False)
        Me.pnlModifyFilter.PerformLayout()
        CType(Me.ctxtTranNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddptodt.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddptodt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpfromdt.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpfromdt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lePoaPanNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkEkycDoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PnlHolder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlHolder.ResumeLayout(False)
        Me.PnlHolder.PerformLayout()
        CType(Me.cboHolderNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCKYCDocument.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leActype.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leDocId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnLoadDoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pcDocument.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtClientName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtClientCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grpUpload As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ctxtClientName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtClientCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grpView As DevExpress.XtraEditors.GroupControl
    Friend WithEvents pcDocument As DevExpress.XtraEditors.PopupContainerEdit
    Friend WithEvents cmdExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents grConClientList As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwClientList As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents CCLIENTCODE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CCLIENTNAME As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CDOCDESC As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PDOC As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CFILENAME As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepDocument As DevExpress.XtraEditors.Repository.RepositoryItemPopupContainerEdit
    Friend WithEvents btnLoadDoc As DevExpress.XtraEditors.ButtonEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leDocId As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents leActype As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents cmdRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents COWNCODE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DMODIFYDATE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents chkCKYCDocument As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents NCOMMONCLIENTNUMBER As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NDOCUMENTID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PnlHolder As DevExpress.XtraEditors.PanelControl
    Friend WithEvents cboHolderNo As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents NHOLDER As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents cmdImageEdit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkEkycDoc As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblPoaPanNumber As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lePoaPanNumber As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents CPANNUMBER As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents pnlModifyFilter As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ctxtTranNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ddptodt As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ddpfromdt As DevExpress.XtraEditors.DateEdit
End Class
