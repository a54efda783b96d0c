Partial Class frmAuditLDReports
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAuditLDReports))
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.imgAuditLdBankDetailsEdit = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl2 = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdExcel = New DevExpress.XtraEditors.SimpleButton()
        Me.lblOperatorName = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtOperatorname = New DevExpress.XtraEditors.TextEdit()
        Me.nchkOperator = New DevExpress.XtraEditors.CheckEdit()
        Me.ccboReportType = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.nchkReportonAll = New DevExpress.XtraEditors.CheckEdit()
        Me.dteDateTo = New DevExpress.XtraEditors.DateEdit()
        Me.dteDateFrom = New DevExpress.XtraEditors.DateEdit()
        Me.lblDateTo = New DevExpress.XtraEditors.LabelControl()
        Me.lblDateFrom = New DevExpress.XtraEditors.LabelControl()
        Me.chkCboFreezeColumn = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.cmdColour = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdGrid = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdPrint = New DevExpress.XtraEditors.SimpleButton()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.cboStyleFormats = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.ccboShowDetails = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.pnlTop = New DevExpress.XtraEditors.PanelControl()
        Me.FlowLayPnlCriteria = New System.Windows.Forms.FlowLayoutPanel()
        Me.grpboxClientCode = New DevExpress.XtraEditors.GroupControl()
        Me.chkcboOwnCode = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.gbProduct = New DevExpress.XtraEditors.GroupControl()
        Me.gbReportOn = New DevExpress.XtraEditors.GroupControl()
        Me.gbDateCriteria = New DevExpress.XtraEditors.GroupControl()
        Me.GroupBox2 = New DevExpress.XtraEditors.GroupControl()
        Me.GroupBox1 = New DevExpress.XtraEditors.GroupControl()
        Me.gbAccountingDate = New DevExpress.XtraEditors.GroupControl()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.ChkOnlyTranmittedClients = New DevExpress.XtraEditors.CheckEdit()
        Me.pnlCmd = New DevExpress.XtraEditors.PanelControl()
        Me.SplitterControl1 = New DevExpress.XtraEditors.SplitterControl()
        Me.pnlMain = New DevExpress.XtraEditors.PanelControl()
        Me.grAuditBankDetails = New DevExpress.XtraGrid.GridControl()
        Me.grvwAuditBankDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgAuditLdBankDetailsEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtOperatorname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nchkOperator.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ccboReportType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nchkReportonAll.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteDateTo.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteDateTo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteDateFrom.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteDateFrom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCboFreezeColumn.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboStyleFormats.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ccboShowDetails.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTop.SuspendLayout()
        Me.FlowLayPnlCriteria.SuspendLayout()
        CType(Me.grpboxClientCode, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpboxClientCode.SuspendLayout()
        CType(Me.chkcboOwnCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gbProduct, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbProduct.SuspendLayout()
        CType(Me.gbReportOn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbReportOn.SuspendLayout()
        CType(Me.gbDateCriteria, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbDateCriteria.SuspendLayout()
        CType(Me.GroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.GroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.gbAccountingDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAccountingDate.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.ChkOnlyTranmittedClients.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlCmd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCmd.SuspendLayout()
        CType(Me.pnlMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMain.SuspendLayout()
        CType(Me.grAuditBankDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwAuditBankDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'imgAuditLdBankDetailsEdit
        '
        Me.imgAuditLdBankDetailsEdit.ImageStream = CType(resources.GetObject("imgAuditLdBankDetailsEdit.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(0, "Edit.ico")
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(1, "Go to.ico")
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(2, "HFolder.ico")
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(3, "Is Missing.ico")
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(4, "Print.ico")
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(5, "Scanning.ico")
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(6, "line_styles_16x16.png")
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(7, "InvPrint.ico")
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(8, "P_HOME.ico")
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(9, "SelectAll.ico")
        '
        'ToolTipController
        '
        Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.RightBottom
        Me.ToolTipController.ToolTipType = DevExpress.Utils.ToolTipType.Standard
        '
        'brMainMenu
        '
        Me.brMainMenu.AllowCustomization = False
        Me.brMainMenu.AllowQuickCustomization = False
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainMenu.DockControls.Add(Me.BarDockControl2)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Images = Me.ImageCollectionNew
        Me.brMainMenu.MaxItemId = 2
        Me.brMainMenu.ToolTipController = Me.ToolTipController
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(1135, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 385)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(1135, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 385)
        '
        'BarDockControl2
        '
        Me.BarDockControl2.CausesValidation = False
        Me.BarDockControl2.Dock = System.Windows.Forms.DockStyle.Right
        Me.BarDockControl2.Location = New System.Drawing.Point(1135, 0)
        Me.BarDockControl2.Manager = Me.brMainMenu
        Me.BarDockControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BarDockControl2.Size = New System.Drawing.Size(0, 385)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "VSO_Folder_open_16xLG.png")
        Me.ImageCollectionNew.Images.SetKeyName(1, "Delete.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "Save.png")
        Me.ImageCollectionNew.Images.SetKeyName(3, "Undo.png")
        Me.ImageCollectionNew.Images.SetKeyName(4, "filter_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(5, "info_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(6, "printer2.png")
        Me.ImageCollectionNew.InsertGalleryImage("downarrow_16x16.png", "images/arrows/downarrow_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/arrows/downarrow_16x16.png"), 7)
        Me.ImageCollectionNew.Images.SetKeyName(7, "downarrow_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("filter_16x16.png", "images/filter/filter_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/filter/filter_16x16.png"), 8)
        Me.ImageCollectionNew.Images.SetKeyName(8, "filter_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("filter_16x16.png", "images/filter/filter_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/filter/filter_16x16.png"), 9)
        Me.ImageCollectionNew.Images.SetKeyName(9, "filter_16x16.png")
        '
        'cmdExit
        '
        Me.cmdExit.ImageOptions.Image = CType(resources.GetObject("cmdExit.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdExit.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdExit.Location = New System.Drawing.Point(200, 5)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(38, 34)
        Me.cmdExit.TabIndex = 5
        Me.cmdExit.Text = "&x"
        Me.cmdExit.ToolTip = "Exit"
        Me.cmdExit.ToolTipController = Me.ToolTipController
        '
        'cmdRefresh
        '
        Me.cmdRefresh.ImageOptions.Image = CType(resources.GetObject("cmdRefresh.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdRefresh.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdRefresh.Location = New System.Drawing.Point(81, 5)
        Me.cmdRefresh.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(38, 34)
        Me.cmdRefresh.TabIndex = 2
        Me.cmdRefresh.Text = "&r"
        Me.cmdRefresh.ToolTip = "Print Report"
        Me.cmdRefresh.ToolTipController = Me.ToolTipController
        '
        'cmdExcel
        '
        Me.cmdExcel.ImageOptions.Image = CType(resources.GetObject("cmdExcel.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdExcel.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdExcel.Location = New System.Drawing.Point(160, 5)
        Me.cmdExcel.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(38, 34)
        Me.cmdExcel.TabIndex = 4
        Me.cmdExcel.Text = "C&loan"
        Me.cmdExcel.ToolTip = "Break data to Excel"
        Me.cmdExcel.ToolTipController = Me.ToolTipController
        '
        'lblOperatorName
        '
        Me.lblOperatorName.Location = New System.Drawing.Point(11, 28)
        Me.lblOperatorName.Name = "lblOperatorName"
        Me.lblOperatorName.Size = New System.Drawing.Size(92, 16)
        Me.lblOperatorName.StyleController = Me.stccLabelController
        Me.lblOperatorName.TabIndex = 0
        Me.lblOperatorName.Text = "Branch/ La Cde :"
        '
        'ctxtOperatorname
        '
        Me.ctxtOperatorname.EnterMoveNextControl = True
        Me.ctxtOperatorname.Location = New System.Drawing.Point(114, 25)
        Me.ctxtOperatorname.Name = "ctxtOperatorname"
        Me.ctxtOperatorname.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtOperatorname.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtOperatorname.Properties.MaxLength = 30
        Me.ctxtOperatorname.Size = New System.Drawing.Size(208, 22)
        Me.ctxtOperatorname.StyleController = Me.stccLabelController
        Me.ctxtOperatorname.TabIndex = 0
        '
        'nchkOperator
        '
        Me.nchkOperator.Location = New System.Drawing.Point(132, 1)
        Me.nchkOperator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.nchkOperator.MenuManager = Me.brMainMenu
        Me.nchkOperator.Name = "nchkOperator"
        Me.nchkOperator.Properties.Caption = ""
        Me.nchkOperator.Size = New System.Drawing.Size(21, 19)
        Me.nchkOperator.TabIndex = 1
        '
        'ccboReportType
        '
        Me.ccboReportType.Location = New System.Drawing.Point(5, 27)
        Me.ccboReportType.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ccboReportType.MenuManager = Me.brMainMenu
        Me.ccboReportType.Name = "ccboReportType"
        Me.ccboReportType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ccboReportType.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ccboReportType.Properties.DropDownRows = 10
        Me.ccboReportType.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.ccboReportType.Size = New System.Drawing.Size(189, 22)
        Me.ccboReportType.StyleController = Me.stccLabelController
        Me.ccboReportType.TabIndex = 0
        Me.ccboReportType.ToolTipController = Me.ToolTipController
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(115, 2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(16, 16)
        Me.LabelControl1.StyleController = Me.stccLabelController
        Me.LabelControl1.TabIndex = 51
        Me.LabelControl1.Text = "All :"
        '
        'nchkReportonAll
        '
        Me.nchkReportonAll.EditValue = True
        Me.nchkReportonAll.Location = New System.Drawing.Point(144, 1)
        Me.nchkReportonAll.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.nchkReportonAll.MenuManager = Me.brMainMenu
        Me.nchkReportonAll.Name = "nchkReportonAll"
        Me.nchkReportonAll.Properties.Caption = ""
        Me.nchkReportonAll.Size = New System.Drawing.Size(21, 19)
        Me.nchkReportonAll.TabIndex = 2
        '
        'dteDateTo
        '
        Me.dteDateTo.AllowDrop = True
        Me.dteDateTo.EditValue = New Date(CType(0, Long))
        Me.dteDateTo.EnterMoveNextControl = True
        Me.dteDateTo.Location = New System.Drawing.Point(155, 27)
        Me.dteDateTo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dteDateTo.Name = "dteDateTo"
        Me.dteDateTo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dteDateTo.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dteDateTo.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dteDateTo.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dteDateTo.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dteDateTo.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dteDateTo.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dteDateTo.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dteDateTo.Properties.NullDate = ""
        Me.dteDateTo.Size = New System.Drawing.Size(93, 22)
        Me.dteDateTo.StyleController = Me.stccLabelController
        Me.dteDateTo.TabIndex = 1
        '
        'dteDateFrom
        '
        Me.dteDateFrom.AllowDrop = True
        Me.dteDateFrom.EditValue = New Date(CType(0, Long))
        Me.dteDateFrom.EnterMoveNextControl = True
        Me.dteDateFrom.Location = New System.Drawing.Point(39, 27)
        Me.dteDateFrom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dteDateFrom.Name = "dteDateFrom"
        Me.dteDateFrom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dteDateFrom.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dteDateFrom.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dteDateFrom.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dteDateFrom.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dteDateFrom.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dteDateFrom.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dteDateFrom.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dteDateFrom.Size = New System.Drawing.Size(93, 22)
        Me.dteDateFrom.StyleController = Me.stccLabelController
        Me.dteDateFrom.TabIndex = 0
        '
        'lblDateTo
        '
        Me.lblDateTo.Location = New System.Drawing.Point(136, 30)
        Me.lblDateTo.Name = "lblDateTo"
        Me.lblDateTo.Size = New System.Drawing.Size(14, 16)
        Me.lblDateTo.StyleController = Me.stccLabelController
        Me.lblDateTo.TabIndex = 1
        Me.lblDateTo.Text = "To"
        '
        'lblDateFrom
        '
        Me.lblDateFrom.Location = New System.Drawing.Point(3, 30)
        Me.lblDateFrom.Name = "lblDateFrom"
        Me.lblDateFrom.Size = New System.Drawing.Size(30, 16)
        Me.lblDateFrom.StyleController = Me.stccLabelController
        Me.lblDateFrom.TabIndex = 0
        Me.lblDateFrom.Text = "Date"
        '
        'chkCboFreezeColumn
        '
        Me.chkCboFreezeColumn.Location = New System.Drawing.Point(7, 25)
        Me.chkCboFreezeColumn.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkCboFreezeColumn.MenuManager = Me.brMainMenu
        Me.chkCboFreezeColumn.Name = "chkCboFreezeColumn"
        Me.chkCboFreezeColumn.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.chkCboFreezeColumn.Size = New System.Drawing.Size(121, 22)
        Me.chkCboFreezeColumn.StyleController = Me.stccLabelController
        Me.chkCboFreezeColumn.TabIndex = 0
        '
        'cmdColour
        '
        Me.cmdColour.ImageOptions.Image = CType(resources.GetObject("cmdColour.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdColour.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdColour.Location = New System.Drawing.Point(42, 5)
        Me.cmdColour.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdColour.Name = "cmdColour"
        Me.cmdColour.Size = New System.Drawing.Size(38, 34)
        Me.cmdColour.TabIndex = 1
        Me.cmdColour.Text = "Colo&r"
        Me.cmdColour.ToolTip = "Browses and inquires goods sold to client"
        Me.cmdColour.ToolTipController = Me.ToolTipController
        '
        'cmdGrid
        '
        Me.cmdGrid.ImageOptions.Image = CType(resources.GetObject("cmdGrid.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdGrid.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdGrid.Location = New System.Drawing.Point(3, 5)
        Me.cmdGrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdGrid.Name = "cmdGrid"
        Me.cmdGrid.Size = New System.Drawing.Size(38, 34)
        Me.cmdGrid.TabIndex = 0
        Me.cmdGrid.Text = "&eset"
        Me.cmdGrid.ToolTip = "Reset Grid"
        Me.cmdGrid.ToolTipController = Me.ToolTipController
        '
        'cmdPrint
        '
        Me.cmdPrint.ImageOptions.Image = CType(resources.GetObject("cmdPrint.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdPrint.ImageOptions.ImageIndex = 1
        Me.cmdPrint.ImageOptions.ImageList = Me.ImageCollection1
        Me.cmdPrint.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdPrint.Location = New System.Drawing.Point(120, 5)
        Me.cmdPrint.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(38, 34)
        Me.cmdPrint.TabIndex = 3
        Me.cmdPrint.ToolTip = "Print"
        Me.cmdPrint.ToolTipController = Me.ToolTipController
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageSize = New System.Drawing.Size(24, 24)
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "Start.ico")
        Me.ImageCollection1.Images.SetKeyName(1, "Printer.ico")
        '
        'cboStyleFormats
        '
        Me.cboStyleFormats.Location = New System.Drawing.Point(5, 27)
        Me.cboStyleFormats.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cboStyleFormats.Name = "cboStyleFormats"
        Me.cboStyleFormats.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboStyleFormats.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.cboStyleFormats.Properties.DropDownRows = 10
        Me.cboStyleFormats.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboStyleFormats.Size = New System.Drawing.Size(129, 22)
        Me.cboStyleFormats.StyleController = Me.stccLabelController
        Me.cboStyleFormats.TabIndex = 0
        '
        'ccboShowDetails
        '
        Me.ccboShowDetails.Location = New System.Drawing.Point(8, 27)
        Me.ccboShowDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ccboShowDetails.MenuManager = Me.brMainMenu
        Me.ccboShowDetails.Name = "ccboShowDetails"
        Me.ccboShowDetails.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ccboShowDetails.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ccboShowDetails.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.ccboShowDetails.Size = New System.Drawing.Size(90, 22)
        Me.ccboShowDetails.StyleController = Me.stccLabelController
        Me.ccboShowDetails.TabIndex = 0
        Me.ccboShowDetails.ToolTipController = Me.ToolTipController
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.FlowLayPnlCriteria)
        Me.pnlTop.Controls.Add(Me.pnlCmd)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(1135, 124)
        Me.pnlTop.TabIndex = 0
        '
        'FlowLayPnlCriteria
        '
        Me.FlowLayPnlCriteria.Controls.Add(Me.gbProduct)
        Me.FlowLayPnlCriteria.Controls.Add(Me.grpboxClientCode)
        Me.FlowLayPnlCriteria.Controls.Add(Me.gbReportOn)
        Me.FlowLayPnlCriteria.Controls.Add(Me.gbDateCriteria)
        Me.FlowLayPnlCriteria.Controls.Add(Me.GroupBox2)
        Me.FlowLayPnlCriteria.Controls.Add(Me.GroupBox1)
        Me.FlowLayPnlCriteria.Controls.Add(Me.gbAccountingDate)
        Me.FlowLayPnlCriteria.Controls.Add(Me.GroupControl1)
        Me.FlowLayPnlCriteria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayPnlCriteria.Location = New System.Drawing.Point(2, 2)
        Me.FlowLayPnlCriteria.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.FlowLayPnlCriteria.Name = "FlowLayPnlCriteria"
        Me.FlowLayPnlCriteria.Size = New System.Drawing.Size(890, 120)
        Me.FlowLayPnlCriteria.TabIndex = 0
        '
        'grpboxClientCode
        '
        Me.grpboxClientCode.AppearanceCaption.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.grpboxClientCode.AppearanceCaption.Options.UseFont = True
        Me.grpboxClientCode.Controls.Add(Me.chkcboOwnCode)
        Me.grpboxClientCode.Location = New System.Drawing.Point(112, 3)
        Me.grpboxClientCode.Name = "grpboxClientCode"
        Me.grpboxClientCode.Size = New System.Drawing.Size(136, 53)
        Me.grpboxClientCode.TabIndex = 14
        Me.grpboxClientCode.Text = "Department :"
        '
        'chkcboOwnCode
        '
        Me.chkcboOwnCode.Location = New System.Drawing.Point(7, 27)
        Me.chkcboOwnCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkcboOwnCode.Name = "chkcboOwnCode"
        Me.chkcboOwnCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.chkcboOwnCode.Properties.IncrementalSearch = True
        Me.chkcboOwnCode.Size = New System.Drawing.Size(121, 22)
        Me.chkcboOwnCode.StyleController = Me.stccLabelController
        Me.chkcboOwnCode.TabIndex = 0
        Me.chkcboOwnCode.ToolTip = "Actual branch  code is based on operator code"
        '
        'gbProduct
        '
        Me.gbProduct.AppearanceCaption.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.gbProduct.AppearanceCaption.Options.UseFont = True
        Me.gbProduct.Controls.Add(Me.ccboShowDetails)
        Me.gbProduct.Location = New System.Drawing.Point(3, 3)
        Me.gbProduct.Name = "gbProduct"
        Me.gbProduct.Size = New System.Drawing.Size(103, 53)
        Me.gbProduct.TabIndex = 9
        Me.gbProduct.Text = "Level  :"
        '
        'gbReportOn
        '
        Me.gbReportOn.AppearanceCaption.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.gbReportOn.AppearanceCaption.Options.UseFont = True
        Me.gbReportOn.Controls.Add(Me.LabelControl1)
        Me.gbReportOn.Controls.Add(Me.ccboReportType)
        Me.gbReportOn.Controls.Add(Me.nchkReportonAll)
        Me.gbReportOn.Location = New System.Drawing.Point(254, 3)
        Me.gbReportOn.Name = "gbReportOn"
        Me.gbReportOn.Size = New System.Drawing.Size(223, 53)
        Me.gbReportOn.TabIndex = 10
        Me.gbReportOn.Text = "Report On :"
        '
        'gbDateCriteria
        '
        Me.gbDateCriteria.AppearanceCaption.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.gbDateCriteria.AppearanceCaption.Options.UseFont = True
        Me.gbDateCriteria.Controls.Add(Me.dteDateTo)
        Me.gbDateCriteria.Controls.Add(Me.dteDateFrom)
        Me.gbDateCriteria.Controls.Add(Me.lblDateFrom)
        Me.gbDateCriteria.Controls.Add(Me.lblDateTo)
        Me.gbDateCriteria.Location = New System.Drawing.Point(483, 3)
        Me.gbDateCriteria.Name = "gbDateCriteria"
        Me.gbDateCriteria.Size = New System.Drawing.Size(255, 53)
        Me.gbDateCriteria.TabIndex = 11
        Me.gbDateCriteria.Text = "By Growth Date :"
        '
        'GroupBox2
        '
        Me.GroupBox2.AppearanceCaption.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.GroupBox2.AppearanceCaption.Options.UseFont = True
        Me.GroupBox2.Controls.Add(Me.cboStyleFormats)
        Me.GroupBox2.Location = New System.Drawing.Point(744, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(139, 53)
        Me.GroupBox2.TabIndex = 12
        Me.GroupBox2.Text = "Style Formats  :"
        '
        'GroupBox1
        '
        Me.GroupBox1.AppearanceCaption.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.GroupBox1.AppearanceCaption.Options.UseFont = True
        Me.GroupBox1.Controls.Add(Me.chkCboFreezeColumn)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 62)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(136, 53)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.Text = "Freeze Column :"
        '
        'gbAccountingDate
        '
        Me.gbAccountingDate.AppearanceCaption.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.gbAccountingDate.AppearanceCaption.Options.UseFont = True
        Me.gbAccountingDate.Controls.Add(Me.nchkOperator)
        Me.gbAccountingDate.Controls.Add(Me.lblOperatorName)
        Me.gbAccountingDate.Controls.Add(Me.ctxtOperatorname)
        Me.gbAccountingDate.Location = New System.Drawing.Point(145, 62)
        Me.gbAccountingDate.Name = "gbAccountingDate"
        Me.gbAccountingDate.Size = New System.Drawing.Size(332, 53)
        Me.gbAccountingDate.TabIndex = 15
        Me.gbAccountingDate.Text = "Enter Branch Code  :"
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Courier New", 9.0!)
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.LabelControl2)
        Me.GroupControl1.Controls.Add(Me.ChkOnlyTranmittedClients)
        Me.GroupControl1.Location = New System.Drawing.Point(483, 62)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(255, 53)
        Me.GroupControl1.TabIndex = 54
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(5, 28)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(153, 16)
        Me.LabelControl2.StyleController = Me.stccLabelController
        Me.LabelControl2.TabIndex = 53
        Me.LabelControl2.Text = "Only for Transmitted Clients"
        '
        'ChkOnlyTranmittedClients
        '
        Me.ChkOnlyTranmittedClients.Location = New System.Drawing.Point(164, 26)
        Me.ChkOnlyTranmittedClients.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ChkOnlyTranmittedClients.MenuManager = Me.brMainMenu
        Me.ChkOnlyTranmittedClients.Name = "ChkOnlyTranmittedClients"
        Me.ChkOnlyTranmittedClients.Properties.Caption = ""
        Me.ChkOnlyTranmittedClients.Size = New System.Drawing.Size(21, 19)
        Me.ChkOnlyTranmittedClients.StyleController = Me.stccLabelController
        Me.ChkOnlyTranmittedClients.TabIndex = 52
        '
        'pnlCmd
        '
        Me.pnlCmd.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnlCmd.Controls.Add(Me.cmdGrid)
        Me.pnlCmd.Controls.Add(Me.cmdExcel)
        Me.pnlCmd.Controls.Add(Me.cmdRefresh)
        Me.pnlCmd.Controls.Add(Me.cmdPrint)
        Me.pnlCmd.Controls.Add(Me.cmdExit)
        Me.pnlCmd.Controls.Add(Me.cmdColour)
        Me.pnlCmd.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlCmd.Location = New System.Drawing.Point(892, 2)
        Me.pnlCmd.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlCmd.Name = "pnlCmd"
        Me.pnlCmd.Size = New System.Drawing.Size(241, 120)
        Me.pnlCmd.TabIndex = 1
        '
        'SplitterControl1
        '
        Me.SplitterControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.SplitterControl1.Location = New System.Drawing.Point(0, 124)
        Me.SplitterControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.SplitterControl1.Name = "SplitterControl1"
        Me.SplitterControl1.Size = New System.Drawing.Size(1135, 5)
        Me.SplitterControl1.TabIndex = 58
        Me.SplitterControl1.TabStop = False
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.grAuditBankDetails)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 129)
        Me.pnlMain.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(1135, 256)
        Me.pnlMain.TabIndex = 59
        '
        'grAuditBankDetails
        '
        Me.grAuditBankDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grAuditBankDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        GridLevelNode1.RelationName = "LEVEL1"
        Me.grAuditBankDetails.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.grAuditBankDetails.Location = New System.Drawing.Point(2, 2)
        Me.grAuditBankDetails.MainView = Me.grvwAuditBankDetails
        Me.grAuditBankDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grAuditBankDetails.MenuManager = Me.brMainMenu
        Me.grAuditBankDetails.Name = "grAuditBankDetails"
        Me.grAuditBankDetails.Size = New System.Drawing.Size(1131, 252)
        Me.grAuditBankDetails.TabIndex = 9
        Me.grAuditBankDetails.ToolTipController = Me.ToolTipController
        Me.grAuditBankDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwAuditBankDetails})
        '
        'grvwAuditBankDetails
        '
        Me.grvwAuditBankDetails.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grvwAuditBankDetails.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grvwAuditBankDetails.Appearance.HeaderPanel.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.grvwAuditBankDetails.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.grvwAuditBankDetails.ColumnPanelRowHeight = 32
        Me.grvwAuditBankDetails.DetailHeight = 284
        Me.grvwAuditBankDetails.GridControl = Me.grAuditBankDetails
        Me.grvwAuditBankDetails.Name = "grvwAuditBankDetails"
        Me.grvwAuditBankDetails.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grvwAuditBankDetails.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grvwAuditBankDetails.OptionsBehavior.Editable = False
        Me.grvwAuditBankDetails.OptionsCustomization.AllowColumnMoving = False
        Me.grvwAuditBankDetails.OptionsPrint.UsePrintStyles = False
        Me.grvwAuditBankDetails.OptionsSelection.MultiSelect = True
        Me.grvwAuditBankDetails.OptionsView.ShowAutoFilterRow = True
        Me.grvwAuditBankDetails.OptionsView.ShowFooter = True
        Me.grvwAuditBankDetails.OptionsView.ShowGroupPanel = False
        '
        'frmAuditLDReports
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1135, 385)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.SplitterControl1)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.BarDockControl2)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "frmAuditLDReports"
        Me.Text = "Audit Ld Bank Details"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgAuditLdBankDetailsEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtOperatorname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nchkOperator.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ccboReportType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nchkReportonAll.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteDateTo.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteDateTo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteDateFrom.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteDateFrom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCboFreezeColumn.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboStyleFormats.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ccboShowDetails.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTop.ResumeLayout(False)
        Me.FlowLayPnlCriteria.ResumeLayout(False)
        CType(Me.grpboxClientCode, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpboxClientCode.ResumeLayout(False)
        CType(Me.chkcboOwnCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gbProduct, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbProduct.ResumeLayout(False)
        CType(Me.gbReportOn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbReportOn.ResumeLayout(False)
        Me.gbReportOn.PerformLayout()
        CType(Me.gbDateCriteria, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbDateCriteria.ResumeLayout(False)
        Me.gbDateCriteria.PerformLayout()
        CType(Me.GroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.GroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.gbAccountingDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAccountingDate.ResumeLayout(False)
        Me.gbAccountingDate.PerformLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.ChkOnlyTranmittedClients.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlCmd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCmd.ResumeLayout(False)
        CType(Me.pnlMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMain.ResumeLayout(False)
        CType(Me.grAuditBankDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwAuditBankDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
