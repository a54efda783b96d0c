Partial Class frmAuditBrokerage
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Windows Form Designer generated code"
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAuditBrokerage))
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.imgAuditLdBankDetailsEdit = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl2 = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.lblIgnoreBoth = New DevExpress.XtraEditors.LabelControl()
        Me.nchkIgnoreBoth = New DevExpress.XtraEditors.CheckEdit()
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdExcel = New DevExpress.XtraEditors.SimpleButton()
        Me.nchkAccount = New DevExpress.XtraEditors.CheckEdit()
        Me.lblBrokerName = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtAccountname = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAccountCode = New DevExpress.XtraEditors.TextEdit()
        Me.lblOperatorName = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtOperatorname = New DevExpress.XtraEditors.TextEdit()
        Me.nchkOperator = New DevExpress.XtraEditors.CheckEdit()
        Me.ccboReportType = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.ccboShowDetails = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.dtxtDateTo = New DevExpress.XtraEditors.DateEdit()
        Me.dtxtDatefrom = New DevExpress.XtraEditors.DateEdit()
        Me.lblDateTo = New DevExpress.XtraEditors.LabelControl()
        Me.lblDateFrom = New DevExpress.XtraEditors.LabelControl()
        Me.chkCboFreezeColumn = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.cmdGrid = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdColour = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdPrint = New DevExpress.XtraEditors.SimpleButton()
        Me.cboStyleFormats = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.grAuditBankDetails = New DevExpress.XtraGrid.GridControl()
        Me.grvwAuditBankDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.gbProduct = New DevExpress.XtraEditors.GroupControl()
        Me.gbReportOn = New DevExpress.XtraEditors.GroupControl()
        Me.gbDateCriteria = New DevExpress.XtraEditors.GroupControl()
        Me.GroupBox1 = New DevExpress.XtraEditors.GroupControl()
        Me.gbTransactiondate = New DevExpress.XtraEditors.GroupControl()
        Me.gbAccountingDate = New DevExpress.XtraEditors.GroupControl()
        Me.GroupBox2 = New DevExpress.XtraEditors.GroupControl()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgAuditLdBankDetailsEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nchkIgnoreBoth.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nchkAccount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAccountname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAccountCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtOperatorname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nchkOperator.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ccboReportType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ccboShowDetails.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtxtDateTo.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtxtDateTo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtxtDatefrom.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtxtDatefrom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCboFreezeColumn.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboStyleFormats.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.grAuditBankDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwAuditBankDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.gbProduct, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbProduct.SuspendLayout()
        CType(Me.gbReportOn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbReportOn.SuspendLayout()
        CType(Me.gbDateCriteria, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbDateCriteria.SuspendLayout()
        CType(Me.GroupBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.gbTransactiondate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbTransactiondate.SuspendLayout()
        CType(Me.gbAccountingDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAccountingDate.SuspendLayout()
        CType(Me.GroupBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font(C_AppName, 9.0!)
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font(C_AppName, 9.0!)
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font(C_AppName, 9.0!)
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font(C_AppName, 9.0!)
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font(C_AppName, 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font(C_AppName, 9.0!)
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'imgAuditLdBankDetailsEdit
        '
        Me.imgAuditLdBankDetailsEdit.ImageStream = CType(resources.GetObject("imgAuditLdBankDetailsEdit.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(0, CL1)
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(1, CL2)
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(2, CL3)
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(3, CL4)
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(4, CL5)
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(5, CL6)
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(6, CL7)
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(7, CL8)
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(8, CL9)
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(9, CL10)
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
        Me.barDockControlTop.Size = New System.Drawing.Size(1057, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 453)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(1057, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 453)
        '
        'BarDockControl2
        '
        Me.BarDockControl2.CausesValidation = False
        Me.BarDockControl2.Dock = System.Windows.Forms.DockStyle.Right
        Me.BarDockControl2.Location = New System.Drawing.Point(1057, 0)
        Me.BarDockControl2.Manager = Me.brMainMenu
        Me.BarDockControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BarDockControl2.Size = New System.Drawing.Size(0, 453)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, CL11)
        Me.ImageCollectionNew.Images.SetKeyName(1, CL12)
        Me.ImageCollectionNew.Images.SetKeyName(2, CL17)
        Me.ImageCollectionNew.Images.SetKeyName(3, CL18)
        Me.ImageCollectionNew.Images.SetKeyName(4, CL19)
        Me.ImageCollectionNew.Images.SetKeyName(5, CL20)
        Me.ImageCollectionNew.Images.SetKeyName(6, CL21)
        Me.ImageCollectionNew.InsertGalleryImage(CL13, CL14, DevExpress.Images.ImageResourceCache.Default.GetImage(CL14), 7)
        Me.ImageCollectionNew.Images.SetKeyName(7, CL13)
        Me.ImageCollectionNew.InsertGalleryImage(CL15, CL16, DevExpress.Images.ImageResourceCache.Default.GetImage(CL16), 8)
        Me.ImageCollectionNew.Images.SetKeyName(8, CL15)
        Me.ImageCollectionNew.InsertGalleryImage(CL15, CL16, DevExpress.Images.ImageResourceCache.Default.GetImage(CL16), 9)
        Me.ImageCollectionNew.Images.SetKeyName(9, CL15)
        '
        'lblIgnoreBoth
        '
        Me.lblIgnoreBoth.Location = New System.Drawing.Point(3, 119)
        Me.lblIgnoreBoth.Name = C_Null12
        Me.lblIgnoreBoth.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.lblIgnoreBoth.Size = New System.Drawing.Size(206, 16)
        Me.lblIgnoreBoth.StyleController = Me.stccLabelController
        Me.lblIgnoreBoth.TabIndex = 3
        Me.lblIgnoreBoth.Text = C_Null13
        '
        'nchkIgnoreBoth
        '
        Me.nchkIgnoreBoth.Location = New System.Drawing.Point(215, 118)
        Me.nchkIgnoreBoth.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.nchkIgnoreBoth.MenuManager = Me.brMainMenu
        Me.nchkIgnoreBoth.Name = C_Null14
        Me.nchkIgnoreBoth.Properties.Caption = ""
        Me.nchkIgnoreBoth.Size = New System.Drawing.Size(21, 19)
        Me.nchkIgnoreBoth.TabIndex = 6
        '
        'cmdExit
        '
        Me.cmdExit.ImageOptions.Image = CType(resources.GetObject("cmdExit.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdExit.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdExit.Location = New System.Drawing.Point(87, 41)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdExit.Name = C_Null15
        Me.cmdExit.Size = New System.Drawing.Size(36, 35)
        Me.cmdExit.TabIndex = 10
        Me.cmdExit.Text = C_Null16
        Me.cmdExit.ToolTip = C_Null17
        Me.cmdExit.ToolTipController = Me.ToolTipController
        '
        'cmdRefresh
        '
        Me.cmdRefresh.ImageOptions.Image = CType(resources.GetObject("cmdRefresh.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdRefresh.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdRefresh.Location = New System.Drawing.Point(3, 41)
        Me.cmdRefresh.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdRefresh.Name = C_Null18
        Me.cmdRefresh.Size = New System.Drawing.Size(36, 35)
        Me.cmdRefresh.TabIndex = 7
        Me.cmdRefresh.Text = C_Null19
        Me.cmdRefresh.ToolTip = C_Null20
        Me.cmdRefresh.ToolTipController = Me.ToolTipController
        '
        'cmdExcel
        '
        Me.cmdExcel.ImageOptions.Image = CType(resources.GetObject("cmdExcel.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdExcel.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdExcel.Location = New System.Drawing.Point(45, 41)
        Me.cmdExcel.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdExcel.Name = C_Null21
        Me.cmdExcel.Size = New System.Drawing.Size(36, 35)
        Me.cmdExcel.TabIndex = 9
        Me.cmdExcel.Text = C_Null22
        Me.cmdExcel.ToolTip = C_Null23
        Me.cmdExcel.ToolTipController = Me.ToolTipController
        '
        'nchkAccount
        '
        Me.nchkAccount.EditValue = True
        Me.nchkAccount.Location = New System.Drawing.Point(130, 2)
        Me.nchkAccount.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.nchkAccount.MenuManager = Me.brMainMenu
        Me.nchkAccount.Name = C_Null24
        Me.nchkAccount.Properties.Caption = ""
        Me.nchkAccount.Size = New System.Drawing.Size(21, 19)
        Me.nchkAccount.TabIndex = 1
        '
        'lblBrokerName
        '
        Me.lblBrokerName.Location = New System.Drawing.Point(3, 29)
        Me.lblBrokerName.Name = C_Null25
        Me.lblBrokerName.Size = New System.Drawing.Size(98, 16)
        Me.lblBrokerName.StyleController = Me.stccLabelController
        Me.lblBrokerName.TabIndex = 0
        Me.lblBrokerName.Text = C_Null26
        '
        'ctxtAccountname
        '
        Me.ctxtAccountname.Enabled = False
        Me.ctxtAccountname.EnterMoveNextControl = True
        Me.ctxtAccountname.Location = New System.Drawing.Point(105, 26)
        Me.ctxtAccountname.Name = C_Null27
        Me.ctxtAccountname.Properties.CharacterCasing = CharacterCasing.Upper
        Me.ctxtAccountname.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtAccountname.Properties.MaxLength = 30
        Me.ctxtAccountname.Size = New System.Drawing.Size(143, 22)
        Me.ctxtAccountname.StyleController = Me.stccLabelController
        Me.ctxtAccountname.TabIndex = 2
        '
        'ctxtAccountCode
        '
        Me.ctxtAccountCode.EnterMoveNextControl = True
        Me.ctxtAccountCode.Location = New System.Drawing.Point(254, 26)
        Me.ctxtAccountCode.Name = C_Null28
        Me.ctxtAccountCode.Properties.CharacterCasing = CharacterCasing.Upper
        Me.ctxtAccountCode.Properties.MaxLength = 30
        Me.ctxtAccountCode.Size = New System.Drawing.Size(70, 22)
        Me.ctxtAccountCode.StyleController = Me.stccLabelController
        Me.ctxtAccountCode.TabIndex = 3
        '
        'lblOperatorName
        '
        Me.lblOperatorName.Location = New System.Drawing.Point(5, 29)
        Me.lblOperatorName.Name = C_Null29
        Me.lblOperatorName.Size = New System.Drawing.Size(92, 16)
        Me.lblOperatorName.StyleController = Me.stccLabelController
        Me.lblOperatorName.TabIndex = 0
        Me.lblOperatorName.Text = C_Null30
        '
        'ctxtOperatorname
        '
        Me.ctxtOperatorname.EnterMoveNextControl = True
        Me.ctxtOperatorname.Location = New System.Drawing.Point(104, 26)
        Me.ctxtOperatorname.Name = C_Null31
        Me.ctxtOperatorname.Properties.CharacterCasing = CharacterCasing.Upper
        Me.ctxtOperatorname.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtOperatorname.Properties.MaxLength = 30
        Me.ctxtOperatorname.Size = New System.Drawing.Size(161, 22)
        Me.ctxtOperatorname.StyleController = Me.stccLabelController
        Me.ctxtOperatorname.TabIndex = 2
        '
        'nchkOperator
        '
        Me.nchkOperator.Location = New System.Drawing.Point(130, 2)
        Me.nchkOperator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.nchkOperator.MenuManager = Me.brMainMenu
        Me.nchkOperator.Name = C_Null32
        Me.nchkOperator.Properties.Caption = ""
        Me.nchkOperator.Size = New System.Drawing.Size(21, 19)
        Me.nchkOperator.TabIndex = 1
        '
        'ccboReportType
        '
        Me.ccboReportType.Location = New System.Drawing.Point(5, 26)
        Me.ccboReportType.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ccboReportType.MenuManager = Me.brMainMenu
        Me.ccboReportType.Name = C_Null33
        Me.ccboReportType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ccboReportType.Properties.CharacterCasing = CharacterCasing.Upper
        Me.ccboReportType.Properties.DropDownRows = 10
        Me.ccboReportType.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.ccboReportType.Size = New System.Drawing.Size(229, 22)
        Me.ccboReportType.StyleController = Me.stccLabelController
        Me.ccboReportType.TabIndex = 0
        Me.ccboReportType.ToolTipController = Me.ToolTipController
        '
        'ccboShowDetails
        '
        Me.ccboShowDetails.Location = New System.Drawing.Point(5, 26)
        Me.ccboShowDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ccboShowDetails.MenuManager = Me.brMainMenu
        Me.ccboShowDetails.Name = C_Null34
        Me.ccboShowDetails.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ccboShowDetails.Properties.CharacterCasing = CharacterCasing.Upper
        Me.ccboShowDetails.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.ccboShowDetails.Size = New System.Drawing.Size(79, 22)
        Me.ccboShowDetails.StyleController = Me.stccLabelController
        Me.ccboShowDetails.TabIndex = 1
        Me.ccboShowDetails.ToolTipController = Me.ToolTipController
        '
        'dtxtDateTo
        '
        Me.dtxtDateTo.AllowDrop = True
        Me.dtxtDateTo.EditValue = New Date(CLng(0))
        Me.dtxtDateTo.EnterMoveNextControl = True
        Me.dtxtDateTo.Location = New System.Drawing.Point(159, 26)
        Me.dtxtDateTo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtxtDateTo.Name = C_Null35
        Me.dtxtDateTo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtxtDateTo.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtxtDateTo.Properties.DisplayFormat.FormatString = C_DateFormat
        Me.dtxtDateTo.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtxtDateTo.Properties.EditFormat.FormatString = C_DateFormat
        Me.dtxtDateTo.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtxtDateTo.Properties.Mask.EditMask = C_DateFormat
        Me.dtxtDateTo.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dtxtDateTo.Properties.NullDate = ""
        Me.dtxtDateTo.Size = New System.Drawing.Size(106, 22)
        Me.dtxtDateTo.StyleController = Me.stccLabelController
        Me.dtxtDateTo.TabIndex = 3
        '
        'dtxtDatefrom
        '
        Me.dtxtDatefrom.AllowDrop = True
        Me.dtxtDatefrom.EditValue = New Date(CLng(0))
        Me.dtxtDatefrom.EnterMoveNextControl = True
        Me.dtxtDatefrom.Location = New System.Drawing.Point(39, 26)
        Me.dtxtDatefrom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtxtDatefrom.Name = C_Null36
        Me.dtxtDatefrom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtxtDatefrom.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtxtDatefrom.Properties.DisplayFormat.FormatString = C_DateFormat
        Me.dtxtDatefrom.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtxtDatefrom.Properties.EditFormat.FormatString = C_DateFormat
        Me.dtxtDatefrom.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtxtDatefrom.Properties.Mask.EditMask = C_DateFormat
        Me.dtxtDatefrom.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dtxtDatefrom.Size = New System.Drawing.Size(97, 22)
        Me.dtxtDatefrom.StyleController = Me.stccLabelController
        Me.dtxtDatefrom.TabIndex = 2
        '
        'lblDateTo
        '
        Me.lblDateTo.Location = New System.Drawing.Point(140, 29)
        Me.lblDateTo.Name = C_Null37
        Me.lblDateTo.Size = New System.Drawing.Size(14, 16)
        Me.lblDateTo.StyleController = Me.stccLabelController
        Me.lblDateTo.TabIndex = 1
        Me.lblDateTo.Text = C_Null38
        '
        'lblDateFrom
        '
        Me.lblDateFrom.Location = New System.Drawing.Point(4, 29)
        Me.lblDateFrom.Name = C_Null39
        Me.lblDateFrom.Size = New System.Drawing.Size(30, 16)
        Me.lblDateFrom.StyleController = Me.stccLabelController
        Me.lblDateFrom.TabIndex = 0
        Me.lblDateFrom.Text = C_Null40
        '
        'chkCboFreezeColumn
        '
        Me.chkCboFreezeColumn.Location = New System.Drawing.Point(9, 26)
        Me.chkCboFreezeColumn.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkCboFreezeColumn.MenuManager = Me.brMainMenu
        Me.chkCboFreezeColumn.Name = C_Null41
        Me.chkCboFreezeColumn.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.chkCboFreezeColumn.Size = New System.Drawing.Size(152, 22)
        Me.chkCboFreezeColumn.StyleController = Me.stccLabelController
        Me.chkCboFreezeColumn.TabIndex = 17
        '
        'cmdGrid
        '
        Me.cmdGrid.ImageOptions.Image = CType(resources.GetObject("cmdGrid.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdGrid.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdGrid.Location = New System.Drawing.Point(3, 2)
        Me.cmdGrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdGrid.Name = C_Null42
        Me.cmdGrid.Size = New System.Drawing.Size(36, 35)
        Me.cmdGrid.TabIndex = 29
        Me.cmdGrid.Text = C_Null43
        Me.cmdGrid.ToolTip = C_Null44
        Me.cmdGrid.ToolTipController = Me.ToolTipController
        '
        'cmdColour
        '
        Me.cmdColour.ImageOptions.Image = CType(resources.GetObject("cmdColour.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdColour.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdColour.Location = New System.Drawing.Point(45, 2)
        Me.cmdColour.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdColour.Name = C_Null45
        Me.cmdColour.Size = New System.Drawing.Size(36, 35)
        Me.cmdColour.TabIndex = 28
        Me.cmdColour.Text = C_Null46
        Me.cmdColour.ToolTip = C_Null47
        Me.cmdColour.ToolTipController = Me.ToolTipController
        '
        'cmdPrint
        '
        Me.cmdPrint.ImageOptions.ImageIndex = 7
        Me.cmdPrint.ImageOptions.ImageList = Me.imgAuditLdBankDetailsEdit
        Me.cmdPrint.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdPrint.Location = New System.Drawing.Point(87, 2)
        Me.cmdPrint.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdPrint.Name = C_Null48
        Me.cmdPrint.Size = New System.Drawing.Size(36, 35)
        Me.cmdPrint.TabIndex = 35
        Me.cmdPrint.ToolTip = C_Null49
        Me.cmdPrint.ToolTipController = Me.ToolTipController
        '
        'cboStyleFormats
        '
        Me.cboStyleFormats.Location = New System.Drawing.Point(9, 26)
        Me.cboStyleFormats.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cboStyleFormats.Name = C_Null50
        Me.cboStyleFormats.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboStyleFormats.Properties.DropDownRows = 10
        Me.cboStyleFormats.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboStyleFormats.Size = New System.Drawing.Size(152, 22)
        Me.cboStyleFormats.StyleController = Me.stccLabelController
        Me.cboStyleFormats.TabIndex = 0
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.grAuditBankDetails)
        Me.PanelControl1.Controls.Add(Me.PanelControl3)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PanelControl1.Name = C_Null51
        Me.PanelControl1.Size = New System.Drawing.Size(1057, 453)
        Me.PanelControl1.TabIndex = 51
        '
        'grAuditBankDetails
        '
        Me.grAuditBankDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grAuditBankDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grAuditBankDetails.Location = New System.Drawing.Point(2, 147)
        Me.grAuditBankDetails.MainView = Me.grvwAuditBankDetails
        Me.grAuditBankDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grAuditBankDetails.MenuManager = Me.brMainMenu
        Me.grAuditBankDetails.Name = C_Null52
        Me.grAuditBankDetails.Size = New System.Drawing.Size(1053, 304)
        Me.grAuditBankDetails.TabIndex = 39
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
        Me.grvwAuditBankDetails.Name = C_Null53
        Me.grvwAuditBankDetails.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.False
        Me.grvwAuditBankDetails.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.False
        Me.grvwAuditBankDetails.OptionsBehavior.Editable = False
        Me.grvwAuditBankDetails.OptionsCustomization.AllowColumnMoving = False
        Me.grvwAuditBankDetails.OptionsSelection.MultiSelect = True
        Me.grvwAuditBankDetails.OptionsView.ShowAutoFilterRow = True
        Me.grvwAuditBankDetails.OptionsView.ShowFooter = True
        Me.grvwAuditBankDetails.OptionsView.ShowGroupPanel = False
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.FlowLayoutPanel1)
        Me.PanelControl3.Controls.Add(Me.FlowLayoutPanel2)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl3.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl3.Name = C_Null54
        Me.PanelControl3.Size = New System.Drawing.Size(1053, 145)
        Me.PanelControl3.TabIndex = 38
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.gbProduct)
        Me.FlowLayoutPanel1.Controls.Add(Me.gbReportOn)
        Me.FlowLayoutPanel1.Controls.Add(Me.gbDateCriteria)
        Me.FlowLayoutPanel1.Controls.Add(Me.GroupBox1)
        Me.FlowLayoutPanel1.Controls.Add(Me.gbTransactiondate)
        Me.FlowLayoutPanel1.Controls.Add(Me.gbAccountingDate)
        Me.FlowLayoutPanel1.Controls.Add(Me.GroupBox2)
        Me.FlowLayoutPanel1.Controls.Add(Me.lblIgnoreBoth)
        Me.FlowLayoutPanel1.Controls.Add(Me.nchkIgnoreBoth)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(2, 2)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.FlowLayoutPanel1.Name = C_Null55
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(899, 141)
        Me.FlowLayoutPanel1.TabIndex = 0
        '
        'gbProduct
        '
        Me.gbProduct.AppearanceCaption.Font = New System.Drawing.Font(C_AppName, 9.0!)
        Me.gbProduct.AppearanceCaption.Options.UseFont = True
        Me.gbProduct.Controls.Add(Me.ccboShowDetails)
        Me.gbProduct.Location = New System.Drawing.Point(3, 3)
        Me.gbProduct.Name = C_Null56
        Me.gbProduct.Size = New System.Drawing.Size(90, 52)
        Me.gbProduct.TabIndex = 47
        Me.gbProduct.Text = C_Null57
        '
        'gbReportOn
        '
        Me.gbReportOn.AppearanceCaption.Font = New System.Drawing.Font(C_AppName, 9.0!)
        Me.gbReportOn.AppearanceCaption.Options.UseFont = True
        Me.gbReportOn.Controls.Add(Me.ccboReportType)
        Me.gbReportOn.Location = New System.Drawing.Point(99, 3)
        Me.gbReportOn.Name = C_Null58
        Me.gbReportOn.Size = New System.Drawing.Size(239, 52)
        Me.gbReportOn.TabIndex = 48
        Me.gbReportOn.Text = C_Null59
        '
        'gbDateCriteria
        '
        Me.gbDateCriteria.AppearanceCaption.Font = New System.Drawing.Font(C_AppName, 9.0!)
        Me.gbDateCriteria.AppearanceCaption.Options.UseFont = True
        Me.gbDateCriteria.Controls.Add(Me.dtxtDateTo)
        Me.gbDateCriteria.Controls.Add(Me.lblDateTo)
        Me.gbDateCriteria.Controls.Add(Me.dtxtDatefrom)
        Me.gbDateCriteria.Controls.Add(Me.lblDateFrom)
        Me.gbDateCriteria.Location = New System.Drawing.Point(344, 3)
        Me.gbDateCriteria.Name = C_Null60
        Me.gbDateCriteria.Size = New System.Drawing.Size(270, 52)
        Me.gbDateCriteria.TabIndex = 49
        Me.gbDateCriteria.Text = C_Null61
        '
        'GroupBox1
        '
        Me.GroupBox1.AppearanceCaption.Font = New System.Drawing.Font(C_AppName, 9.0!)
        Me.GroupBox1.AppearanceCaption.Options.UseFont = True
        Me.GroupBox1.Controls.Add(Me.chkCboFreezeColumn)
        Me.GroupBox1.Location = New System.Drawing.Point(620, 3)
        Me.GroupBox1.Name = C_Null62
        Me.GroupBox1.Size = New System.Drawing.Size(166, 52)
        Me.GroupBox1.TabIndex = 50
        Me.GroupBox1.Text = C_Null63
        '
        'gbTransactiondate
        '
        Me.gbTransactiondate.AppearanceCaption.Font = New System.Drawing.Font(C_AppName, 9.0!)
        Me.gbTransactiondate.AppearanceCaption.Options.UseFont = True
        Me.gbTransactiondate.Controls.Add(Me.ctxtAccountCode)
        Me.gbTransactiondate.Controls.Add(Me.ctxtAccountname)
        Me.gbTransactiondate.Controls.Add(Me.lblBrokerName)
        Me.gbTransactiondate.Controls.Add(Me.nchkAccount)
        Me.gbTransactiondate.Location = New System.Drawing.Point(3, 61)
        Me.gbTransactiondate.Name = C_Null64
        Me.gbTransactiondate.Size = New System.Drawing.Size(335, 52)
        Me.gbTransactiondate.TabIndex = 51
        Me.gbTransactiondate.Text = C_Null65
        '
        'gbAccountingDate
        '
        Me.gbAccountingDate.AppearanceCaption.Font = New System.Drawing.Font(C_AppName, 9.0!)
        Me.gbAccountingDate.AppearanceCaption.Options.UseFont = True
        Me.gbAccountingDate.Controls.Add(Me.nchkOperator)
        Me.gbAccountingDate.Controls.Add(Me.ctxtOperatorname)
        Me.gbAccountingDate.Controls.Add(Me.lblOperatorName)
        Me.gbAccountingDate.Location = New System.Drawing.Point(344, 61)
        Me.gbAccountingDate.Name = C_Null66
        Me.gbAccountingDate.Size = New System.Drawing.Size(270, 52)
        Me.gbAccountingDate.TabIndex = 52
        Me.gbAccountingDate.Text = C_Null67
        '
        'GroupBox2
        '
        Me.GroupBox2.AppearanceCaption.Font = New System.Drawing.Font(C_AppName, 9.0!)
        Me.GroupBox2.AppearanceCaption.Options.UseFont = True
        Me.GroupBox2.Controls.Add(Me.cboStyleFormats)
        Me.GroupBox2.Location = New System.Drawing.Point(620, 61)
        Me.GroupBox2.Name = C_Null68
        Me.GroupBox2.Size = New System.Drawing.Size(166, 52)
        Me.GroupBox2.TabIndex = 53
        Me.GroupBox2.Text = C_Null69
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Controls.Add(Me.cmdGrid)
        Me.FlowLayoutPanel2.Controls.Add(Me.cmdColour)
        Me.FlowLayoutPanel2.Controls.Add(Me.cmdPrint)
        Me.FlowLayoutPanel2.Controls.Add(Me.cmdRefresh)
        Me.FlowLayoutPanel2.Controls.Add(Me.cmdExcel)
        Me.FlowLayoutPanel2.Controls.Add(Me.cmdExit)
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(901, 2)
        Me.FlowLayoutPanel2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.FlowLayoutPanel2.Name = C_Null70
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(150, 141)
        Me.FlowLayoutPanel2.TabIndex = 36
        '
        'frmAuditBrokerage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1057, 453)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.BarDockControl2)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = C_Null71
        Me.Text = C_Null72
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgAuditLdBankDetailsEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nchkIgnoreBoth.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nchkAccount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAccountname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAccountCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtOperatorname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nchkOperator.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ccboReportType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ccboShowDetails.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtxtDateTo.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtxtDateTo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtxtDatefrom.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtxtDatefrom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCboFreezeColumn.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboStyleFormats.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.grAuditBankDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwAuditBankDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        CType(Me.gbProduct, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbProduct.ResumeLayout(False)
        CType(Me.gbReportOn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbReportOn.ResumeLayout(False)
        CType(Me.gbDateCriteria, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbDateCriteria.ResumeLayout(False)
        Me.gbDateCriteria.PerformLayout()
        CType(Me.GroupBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.gbTransactiondate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTransactiondate.ResumeLayout(False)
        Me.gbTransactiondate.PerformLayout()
        CType(Me.gbAccountingDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAccountingDate.ResumeLayout(False)
        Me.gbAccountingDate.PerformLayout()
        CType(Me.GroupBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
