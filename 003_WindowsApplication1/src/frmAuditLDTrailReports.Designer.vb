Partial Class frmAuditLDTrailReports
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAuditLDTrailReports))
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.imgAuditLdBankDetailsEdit = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl2 = New DevExpress.XtraBars.BarDockControl()
        Me.lblIgnoreBoth = New DevExpress.XtraEditors.LabelControl()
        Me.grAuditBankDetails = New DevExpress.XtraGrid.GridControl()
        Me.grvwAuditBankDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.nchkIgnoreBoth = New DevExpress.XtraEditors.CheckEdit()
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdExcel = New DevExpress.XtraEditors.SimpleButton()
        Me.gbTransactiondate = New System.Windows.Forms.GroupBox()
        Me.nchkAccount = New DevExpress.XtraEditors.CheckEdit()
        Me.blcCorrespondenceAddress = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtAccountname = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAccountCode = New DevExpress.XtraEditors.TextEdit()
        Me.gbAccountingDate = New System.Windows.Forms.GroupBox()
        Me.lblOperatorName = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtOperatorname = New DevExpress.XtraEditors.TextEdit()
        Me.nchkOperator = New DevExpress.XtraEditors.CheckEdit()
        Me.ccboReportType = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.gbReportOn = New System.Windows.Forms.GroupBox()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.nchkReportonAll = New DevExpress.XtraEditors.CheckEdit()
        Me.gbDateCriteria = New System.Windows.Forms.GroupBox()
        Me.dtxtDateTo = New DevExpress.XtraEditors.DateEdit()
        Me.dtxtDatefrom = New DevExpress.XtraEditors.DateEdit()
        Me.lblDateTo = New DevExpress.XtraEditors.LabelControl()
        Me.lblDateFrom = New DevExpress.XtraEditors.LabelControl()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkCboFreezeColumn = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.cmdColour = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdGrid = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdPrint = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cboStyleFormats = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.gbProduct = New System.Windows.Forms.GroupBox()
        Me.ccboShowDetails = New DevExpress.XtraEditors.ComboBoxEdit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgAuditLdBankDetailsEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grAuditBankDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwAuditBankDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nchkIgnoreBoth.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbTransactiondate.SuspendLayout()
        CType(Me.nchkAccount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAccountname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAccountCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAccountingDate.SuspendLayout()
        CType(Me.ctxtOperatorname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nchkOperator.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ccboReportType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbReportOn.SuspendLayout()
        CType(Me.nchkReportonAll.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbDateCriteria.SuspendLayout()
        CType(Me.dtxtDateTo.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtxtDateTo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtxtDatefrom.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtxtDatefrom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.chkCboFreezeColumn.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.cboStyleFormats.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbProduct.SuspendLayout()
        CType(Me.ccboShowDetails.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font(Global.StringTable.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font(Global.StringTable.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font(Global.StringTable.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDown.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font(Global.StringTable.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font(Global.StringTable.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font(Global.StringTable.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font(Global.StringTable.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font(Global.StringTable.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font(Global.StringTable.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font(Global.StringTable.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font(Global.StringTable.GetString(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font(Global.StringTable.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'imgAuditLdBankDetailsEdit
        '
        Me.imgAuditLdBankDetailsEdit.ImageStream = CType(resources.GetObject(Global.StringTable.GetString(4682005)), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(0, Global.StringTable.GetString(1893075))
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(1, Global.StringTable.GetString(1893090))
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(2, Global.StringTable.GetString(1893107))
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(3, Global.StringTable.GetString(1893128))
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(4, Global.StringTable.GetString(4682080))
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(5, Global.StringTable.GetString(1893145))
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(6, Global.StringTable.GetString(1812577))
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(7, Global.StringTable.GetString(3655458))
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(8, Global.StringTable.GetString(3655481))
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(9, Global.StringTable.GetString(1144842))
        '
        'ToolTipController
        '
        Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.RightCenter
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
        Me.brMainMenu.Images = Me.imgAuditLdBankDetailsEdit
        Me.brMainMenu.MaxItemId = 2
        Me.brMainMenu.ToolTipController = Me.ToolTipController
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(1045, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 477)
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(1045, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 477)
        '
        'BarDockControl2
        '
        Me.BarDockControl2.CausesValidation = False
        Me.BarDockControl2.Dock = System.Windows.Forms.DockStyle.Right
        Me.BarDockControl2.Location = New System.Drawing.Point(1045, 0)
        Me.BarDockControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BarDockControl2.Size = New System.Drawing.Size(0, 477)
        '
        'lblIgnoreBoth
        '
        Me.lblIgnoreBoth.Appearance.Font = New System.Drawing.Font(Global.StringTable.GetString(131162), 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIgnoreBoth.Location = New System.Drawing.Point(820, 39)
        Me.lblIgnoreBoth.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblIgnoreBoth.Name = Global.StringTable.GetString(4742645)
        Me.lblIgnoreBoth.Size = New System.Drawing.Size(193, 16)
        Me.lblIgnoreBoth.StyleController = Me.stccLabelController
        Me.lblIgnoreBoth.TabIndex = 3
        Me.lblIgnoreBoth.Text = Global.StringTable.GetString(4785978)
        '
        'grAuditBankDetails
        '
        GridLevelNode1.RelationName = Global.StringTable.GetString(1135193)
        Me.grAuditBankDetails.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.grAuditBankDetails.Location = New System.Drawing.Point(4, 115)
        Me.grAuditBankDetails.MainView = Me.grvwAuditBankDetails
        Me.grAuditBankDetails.MenuManager = Me.brMainMenu
        Me.grAuditBankDetails.Name = Global.StringTable.GetString(4683729)
        Me.grAuditBankDetails.Size = New System.Drawing.Size(1037, 359)
        Me.grAuditBankDetails.TabIndex = 8
        Me.grAuditBankDetails.ToolTipController = Me.ToolTipController
        Me.grAuditBankDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwAuditBankDetails})
        '
        'grvwAuditBankDetails
        '
        Me.grvwAuditBankDetails.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grvwAuditBankDetails.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grvwAuditBankDetails.Appearance.HeaderPanel.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.grvwAuditBankDetails.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.grvwAuditBankDetails.ColumnPanelRowHeight = 40
        Me.grvwAuditBankDetails.GridControl = Me.grAuditBankDetails
        Me.grvwAuditBankDetails.Name = Global.StringTable.GetString(4683766)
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
        'nchkIgnoreBoth
        '
        Me.nchkIgnoreBoth.Location = New System.Drawing.Point(1020, 37)
        Me.nchkIgnoreBoth.MenuManager = Me.brMainMenu
        Me.nchkIgnoreBoth.Name = Global.StringTable.GetString(4742739)
        Me.nchkIgnoreBoth.Properties.Caption = ""
        Me.nchkIgnoreBoth.Size = New System.Drawing.Size(24, 21)
        Me.nchkIgnoreBoth.TabIndex = 6
        '
        'cmdExit
        '
        Me.cmdExit.Image = Global.WindowsApplication1.My.Resources.LD_EXIT
        Me.cmdExit.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdExit.Location = New System.Drawing.Point(1007, 4)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdExit.Name = Global.StringTable.GetString(1811707)
        Me.cmdExit.Size = New System.Drawing.Size(31, 30)
        Me.cmdExit.TabIndex = 10
        Me.cmdExit.Text = Global.StringTable.GetString(71289)
        Me.cmdExit.ToolTip = Global.StringTable.GetString(3678559)
        Me.cmdExit.ToolTipController = Me.ToolTipController
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Image = Global.WindowsApplication1.My.Resources.LD_REFRESH
        Me.cmdRefresh.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdRefresh.Location = New System.Drawing.Point(906, 4)
        Me.cmdRefresh.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdRefresh.Name = Global.StringTable.GetString(1812004)
        Me.cmdRefresh.Size = New System.Drawing.Size(31, 30)
        Me.cmdRefresh.TabIndex = 7
        Me.cmdRefresh.Text = Global.StringTable.GetString(71298)
        Me.cmdRefresh.ToolTip = Global.StringTable.GetString(4682185)
        Me.cmdRefresh.ToolTipController = Me.ToolTipController
        '
        'cmdExcel
        '
        Me.cmdExcel.Image = Global.WindowsApplication1.My.Resources.LD_EXCEL
        Me.cmdExcel.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdExcel.Location = New System.Drawing.Point(972, 4)
        Me.cmdExcel.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdExcel.Name = Global.StringTable.GetString(1811804)
        Me.cmdExcel.Size = New System.Drawing.Size(31, 30)
        Me.cmdExcel.TabIndex = 9
        Me.cmdExcel.Text = Global.StringTable.GetString(1331814)
        Me.cmdExcel.ToolTip = Global.StringTable.GetString(4682254)
        Me.cmdExcel.ToolTipController = Me.ToolTipController
        '
        'gbTransactiondate
        '
        Me.gbTransactiondate.Controls.Add(Me.nchkAccount)
        Me.gbTransactiondate.Controls.Add(Me.blcCorrespondenceAddress)
        Me.gbTransactiondate.Controls.Add(Me.ctxtAccountname)
        Me.gbTransactiondate.Controls.Add(Me.ctxtAccountCode)
        Me.gbTransactiondate.Font = New System.Drawing.Font(Global.StringTable.GetString(131162), 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbTransactiondate.Location = New System.Drawing.Point(5, 59)
        Me.gbTransactiondate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbTransactiondate.Name = Global.StringTable.GetString(4684217)
        Me.gbTransactiondate.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbTransactiondate.Size = New System.Drawing.Size(485, 50)
        Me.gbTransactiondate.TabIndex = 4
        Me.gbTransactiondate.TabStop = False
        Me.gbTransactiondate.Text = Global.StringTable.GetString(4683527)
        '
        'nchkAccount
        '
        Me.nchkAccount.EditValue = True
        Me.nchkAccount.Location = New System.Drawing.Point(126, -3)
        Me.nchkAccount.MenuManager = Me.brMainMenu
        Me.nchkAccount.Name = Global.StringTable.GetString(4742888)
        Me.nchkAccount.Properties.Caption = ""
        Me.nchkAccount.Size = New System.Drawing.Size(24, 21)
        Me.nchkAccount.TabIndex = 1
        '
        'blcCorrespondenceAddress
        '
        Me.blcCorrespondenceAddress.Appearance.Font = New System.Drawing.Font(Global.StringTable.GetString(131162), 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.blcCorrespondenceAddress.Location = New System.Drawing.Point(10, 23)
        Me.blcCorrespondenceAddress.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.blcCorrespondenceAddress.Name = Global.StringTable.GetString(4737125)
        Me.blcCorrespondenceAddress.Size = New System.Drawing.Size(87, 16)
        Me.blcCorrespondenceAddress.StyleController = Me.stccLabelController
        Me.blcCorrespondenceAddress.TabIndex = 0
        Me.blcCorrespondenceAddress.Text = Global.StringTable.GetString(3589933)
        '
        'ctxtAccountname
        '
        Me.ctxtAccountname.Enabled = False
        Me.ctxtAccountname.EnterMoveNextControl = True
        Me.ctxtAccountname.Location = New System.Drawing.Point(105, 19)
        Me.ctxtAccountname.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctxtAccountname.Name = Global.StringTable.GetString(4742967)
        Me.ctxtAccountname.Properties.AutoHeight = False
        Me.ctxtAccountname.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAccountname.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtAccountname.Properties.MaxLength = 30
        Me.ctxtAccountname.Size = New System.Drawing.Size(270, 23)
        Me.ctxtAccountname.StyleController = Me.stccTextController
        Me.ctxtAccountname.TabIndex = 2
        '
        'ctxtAccountCode
        '
        Me.ctxtAccountCode.EnterMoveNextControl = True
        Me.ctxtAccountCode.Location = New System.Drawing.Point(379, 19)
        Me.ctxtAccountCode.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctxtAccountCode.Name = Global.StringTable.GetString(4693121)
        Me.ctxtAccountCode.Properties.AutoHeight = False
        Me.ctxtAccountCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAccountCode.Properties.MaxLength = 30
        Me.ctxtAccountCode.Size = New System.Drawing.Size(100, 23)
        Me.ctxtAccountCode.StyleController = Me.stccTextController
        Me.ctxtAccountCode.TabIndex = 3
        '
        'gbAccountingDate
        '
        Me.gbAccountingDate.Controls.Add(Me.lblOperatorName)
        Me.gbAccountingDate.Controls.Add(Me.ctxtOperatorname)
        Me.gbAccountingDate.Controls.Add(Me.nchkOperator)
        Me.gbAccountingDate.Font = New System.Drawing.Font(Global.StringTable.GetString(131162), 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbAccountingDate.Location = New System.Drawing.Point(494, 59)
        Me.gbAccountingDate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbAccountingDate.Name = Global.StringTable.GetString(4683494)
        Me.gbAccountingDate.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbAccountingDate.Size = New System.Drawing.Size(378, 50)
        Me.gbAccountingDate.TabIndex = 5
        Me.gbAccountingDate.TabStop = False
        Me.gbAccountingDate.Text = Global.StringTable.GetString(4683527)
        '
        'lblOperatorName
        '
        Me.lblOperatorName.Appearance.Font = New System.Drawing.Font(Global.StringTable.GetString(131162), 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOperatorName.Location = New System.Drawing.Point(10, 23)
        Me.lblOperatorName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblOperatorName.Name = Global.StringTable.GetString(4682357)
        Me.lblOperatorName.Size = New System.Drawing.Size(92, 16)
        Me.lblOperatorName.StyleController = Me.stccLabelController
        Me.lblOperatorName.TabIndex = 0
        Me.lblOperatorName.Text = Global.StringTable.GetString(4682388)
        '
        'ctxtOperatorname
        '
        Me.ctxtOperatorname.EnterMoveNextControl = True
        Me.ctxtOperatorname.Location = New System.Drawing.Point(109, 19)
        Me.ctxtOperatorname.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctxtOperatorname.Name = Global.StringTable.GetString(4682415)
        Me.ctxtOperatorname.Properties.AutoHeight = False
        Me.ctxtOperatorname.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtOperatorname.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtOperatorname.Properties.MaxLength = 30
        Me.ctxtOperatorname.Size = New System.Drawing.Size(263, 23)
        Me.ctxtOperatorname.StyleController = Me.stccTextController
        Me.ctxtOperatorname.TabIndex = 2
        '
        'nchkOperator
        '
        Me.nchkOperator.Location = New System.Drawing.Point(126, -3)
        Me.nchkOperator.MenuManager = Me.brMainMenu
        Me.nchkOperator.Name = Global.StringTable.GetString(4682448)
        Me.nchkOperator.Properties.Caption = ""
        Me.nchkOperator.Size = New System.Drawing.Size(24, 21)
        Me.nchkOperator.TabIndex = 1
        '
        'ccboReportType
        '
        Me.ccboReportType.Location = New System.Drawing.Point(6, 20)
        Me.ccboReportType.MenuManager = Me.brMainMenu
        Me.ccboReportType.Name = Global.StringTable.GetString(4682473)
        Me.ccboReportType.Properties.AutoHeight = False
        Me.ccboReportType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ccboReportType.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ccboReportType.Properties.DropDownRows = 10
        Me.ccboReportType.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.ccboReportType.Size = New System.Drawing.Size(247, 23)
        Me.ccboReportType.StyleController = Me.stccTextController
        Me.ccboReportType.TabIndex = 0
        Me.ccboReportType.ToolTipController = Me.ToolTipController
        '
        'gbReportOn
        '
        Me.gbReportOn.Controls.Add(Me.LabelControl1)
        Me.gbReportOn.Controls.Add(Me.nchkReportonAll)
        Me.gbReportOn.Controls.Add(Me.ccboReportType)
        Me.gbReportOn.Font = New System.Drawing.Font(Global.StringTable.GetString(131162), 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbReportOn.Location = New System.Drawing.Point(108, 2)
        Me.gbReportOn.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbReportOn.Name = Global.StringTable.GetString(4683324)
        Me.gbReportOn.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbReportOn.Size = New System.Drawing.Size(259, 50)
        Me.gbReportOn.TabIndex = 1
        Me.gbReportOn.TabStop = False
        Me.gbReportOn.Text = Global.StringTable.GetString(4743100)
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font(Global.StringTable.GetString(131162), 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Location = New System.Drawing.Point(107, 0)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelControl1.Name = Global.StringTable.GetString(1131054)
        Me.LabelControl1.Size = New System.Drawing.Size(16, 16)
        Me.LabelControl1.StyleController = Me.stccLabelController
        Me.LabelControl1.TabIndex = 51
        Me.LabelControl1.Text = Global.StringTable.GetString(4682502)
        '
        'nchkReportonAll
        '
        Me.nchkReportonAll.EditValue = True
        Me.nchkReportonAll.Location = New System.Drawing.Point(133, -3)
        Me.nchkReportonAll.MenuManager = Me.brMainMenu
        Me.nchkReportonAll.Name = Global.StringTable.GetString(4682509)
        Me.nchkReportonAll.Properties.Caption = ""
        Me.nchkReportonAll.Size = New System.Drawing.Size(24, 21)
        Me.nchkReportonAll.TabIndex = 2
        '
        'gbDateCriteria
        '
        Me.gbDateCriteria.Controls.Add(Me.dtxtDateTo)
        Me.gbDateCriteria.Controls.Add(Me.dtxtDatefrom)
        Me.gbDateCriteria.Controls.Add(Me.lblDateTo)
        Me.gbDateCriteria.Controls.Add(Me.lblDateFrom)
        Me.gbDateCriteria.Font = New System.Drawing.Font(Global.StringTable.GetString(131162), 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbDateCriteria.Location = New System.Drawing.Point(366, 2)
        Me.gbDateCriteria.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbDateCriteria.Name = Global.StringTable.GetString(4683364)
        Me.gbDateCriteria.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbDateCriteria.Size = New System.Drawing.Size(280, 50)
        Me.gbDateCriteria.TabIndex = 2
        Me.gbDateCriteria.TabStop = False
        Me.gbDateCriteria.Text = Global.StringTable.GetString(4786041)
        '
        'dtxtDateTo
        '
        Me.dtxtDateTo.AllowDrop = True
        Me.dtxtDateTo.EditValue = New Date(CType(0, Long))
        Me.dtxtDateTo.EnterMoveNextControl = True
        Me.dtxtDateTo.Location = New System.Drawing.Point(174, 21)
        Me.dtxtDateTo.Name = Global.StringTable.GetString(4684196)
        Me.dtxtDateTo.Properties.Appearance.Font = New System.Drawing.Font(Global.StringTable.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtxtDateTo.Properties.Appearance.Options.UseFont = True
        Me.dtxtDateTo.Properties.AutoHeight = False
        Me.dtxtDateTo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtxtDateTo.Properties.DisplayFormat.FormatString = Global.StringTable.GetString(1238486)
        Me.dtxtDateTo.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtxtDateTo.Properties.EditFormat.FormatString = Global.StringTable.GetString(1238486)
        Me.dtxtDateTo.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtxtDateTo.Properties.Mask.EditMask = Global.StringTable.GetString(1238486)
        Me.dtxtDateTo.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dtxtDateTo.Properties.NullDate = ""
        Me.dtxtDateTo.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtxtDateTo.Size = New System.Drawing.Size(100, 23)
        Me.dtxtDateTo.StyleController = Me.stccTextController
        Me.dtxtDateTo.TabIndex = 3
        '
        'dtxtDatefrom
        '
        Me.dtxtDatefrom.AllowDrop = True
        Me.dtxtDatefrom.EditValue = New Date(CType(0, Long))
        Me.dtxtDatefrom.EnterMoveNextControl = True
        Me.dtxtDatefrom.Location = New System.Drawing.Point(47, 20)
        Me.dtxtDatefrom.Name = Global.StringTable.GetString(4684171)
        Me.dtxtDatefrom.Properties.Appearance.Font = New System.Drawing.Font(Global.StringTable.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtxtDatefrom.Properties.Appearance.Options.UseFont = True
        Me.dtxtDatefrom.Properties.AutoHeight = False
        Me.dtxtDatefrom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtxtDatefrom.Properties.DisplayFormat.FormatString = Global.StringTable.GetString(1238486)
        Me.dtxtDatefrom.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtxtDatefrom.Properties.EditFormat.FormatString = Global.StringTable.GetString(1238486)
        Me.dtxtDatefrom.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtxtDatefrom.Properties.Mask.EditMask = Global.StringTable.GetString(1238486)
        Me.dtxtDatefrom.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dtxtDatefrom.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtxtDatefrom.Size = New System.Drawing.Size(100, 23)
        Me.dtxtDatefrom.StyleController = Me.stccTextController
        Me.dtxtDatefrom.TabIndex = 2
        '
        'lblDateTo
        '
        Me.lblDateTo.Appearance.Font = New System.Drawing.Font(Global.StringTable.GetString(131162), 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateTo.Location = New System.Drawing.Point(152, 23)
        Me.lblDateTo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblDateTo.Name = Global.StringTable.GetString(3678604)
        Me.lblDateTo.Size = New System.Drawing.Size(14, 16)
        Me.lblDateTo.StyleController = Me.stccLabelController
        Me.lblDateTo.TabIndex = 1
        Me.lblDateTo.Text = Global.StringTable.GetString(1871176)
        '
        'lblDateFrom
        '
        Me.lblDateFrom.Appearance.Font = New System.Drawing.Font(Global.StringTable.GetString(131162), 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateFrom.Location = New System.Drawing.Point(6, 22)
        Me.lblDateFrom.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblDateFrom.Name = Global.StringTable.GetString(4682582)
        Me.lblDateFrom.Size = New System.Drawing.Size(30, 16)
        Me.lblDateFrom.StyleController = Me.stccLabelController
        Me.lblDateFrom.TabIndex = 0
        Me.lblDateFrom.Text = Global.StringTable.GetString(1797114)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkCboFreezeColumn)
        Me.GroupBox1.Font = New System.Drawing.Font(Global.StringTable.GetString(131162), 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(876, 59)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Name = Global.StringTable.GetString(2737183)
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(162, 50)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = Global.StringTable.GetString(4683467)
        '
        'chkCboFreezeColumn
        '
        Me.chkCboFreezeColumn.Location = New System.Drawing.Point(6, 19)
        Me.chkCboFreezeColumn.MenuManager = Me.brMainMenu
        Me.chkCboFreezeColumn.Name = Global.StringTable.GetString(4682605)
        Me.chkCboFreezeColumn.Properties.AutoHeight = False
        Me.chkCboFreezeColumn.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.chkCboFreezeColumn.Size = New System.Drawing.Size(150, 23)
        Me.chkCboFreezeColumn.TabIndex = 17
        '
        'cmdColour
        '
        Me.cmdColour.Image = Global.WindowsApplication1.My.Resources.LD_Color
        Me.cmdColour.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdColour.Location = New System.Drawing.Point(871, 4)
        Me.cmdColour.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdColour.Name = Global.StringTable.GetString(4682699)
        Me.cmdColour.Size = New System.Drawing.Size(31, 30)
        Me.cmdColour.TabIndex = 22
        Me.cmdColour.Text = Global.StringTable.GetString(4682718)
        Me.cmdColour.ToolTip = Global.StringTable.GetString(4682729)
        Me.cmdColour.ToolTipController = Me.ToolTipController
        '
        'cmdGrid
        '
        Me.cmdGrid.Image = Global.WindowsApplication1.My.Resources.LD_GRIDOPTION
        Me.cmdGrid.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdGrid.Location = New System.Drawing.Point(836, 4)
        Me.cmdGrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdGrid.Name = Global.StringTable.GetString(4682853)
        Me.cmdGrid.Size = New System.Drawing.Size(31, 30)
        Me.cmdGrid.TabIndex = 27
        Me.cmdGrid.Text = Global.StringTable.GetString(4682868)
        Me.cmdGrid.ToolTip = Global.StringTable.GetString(4682877)
        Me.cmdGrid.ToolTipController = Me.ToolTipController
        '
        'cmdPrint
        '
        Me.cmdPrint.ImageIndex = 7
        Me.cmdPrint.ImageList = Me.imgAuditLdBankDetailsEdit
        Me.cmdPrint.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdPrint.Location = New System.Drawing.Point(939, 4)
        Me.cmdPrint.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdPrint.Name = Global.StringTable.GetString(4683003)
        Me.cmdPrint.Size = New System.Drawing.Size(31, 30)
        Me.cmdPrint.TabIndex = 37
        Me.cmdPrint.ToolTip = Global.StringTable.GetString(4683020)
        Me.cmdPrint.ToolTipController = Me.ToolTipController
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cboStyleFormats)
        Me.GroupBox2.Font = New System.Drawing.Font(Global.StringTable.GetString(131162), 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(646, 3)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox2.Name = Global.StringTable.GetString(2737935)
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(168, 48)
        Me.GroupBox2.TabIndex = 41
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = Global.StringTable.GetString(4683440)
        '
        'cboStyleFormats
        '
        Me.cboStyleFormats.Location = New System.Drawing.Point(6, 20)
        Me.cboStyleFormats.Name = Global.StringTable.GetString(4683146)
        Me.cboStyleFormats.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboStyleFormats.Properties.DropDownRows = 10
        Me.cboStyleFormats.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboStyleFormats.Size = New System.Drawing.Size(156, 22)
        Me.cboStyleFormats.TabIndex = 0
        '
        'gbProduct
        '
        Me.gbProduct.Controls.Add(Me.ccboShowDetails)
        Me.gbProduct.Font = New System.Drawing.Font(Global.StringTable.GetString(131162), 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbProduct.Location = New System.Drawing.Point(5, 2)
        Me.gbProduct.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbProduct.Name = Global.StringTable.GetString(4683305)
        Me.gbProduct.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbProduct.Size = New System.Drawing.Size(104, 50)
        Me.gbProduct.TabIndex = 46
        Me.gbProduct.TabStop = False
        Me.gbProduct.Text = Global.StringTable.GetString(1539038)
        '
        'ccboShowDetails
        '
        Me.ccboShowDetails.Location = New System.Drawing.Point(6, 20)
        Me.ccboShowDetails.MenuManager = Me.brMainMenu
        Me.ccboShowDetails.Name = Global.StringTable.GetString(4683177)
        Me.ccboShowDetails.Properties.AutoHeight = False
        Me.ccboShowDetails.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ccboShowDetails.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ccboShowDetails.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.ccboShowDetails.Size = New System.Drawing.Size(92, 23)
        Me.ccboShowDetails.StyleController = Me.stccTextController
        Me.ccboShowDetails.TabIndex = 1
        Me.ccboShowDetails.ToolTipController = Me.ToolTipController
        '
        'frmAuditLDTrailReports
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1045, 477)
        Me.Controls.Add(Me.gbProduct)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmdPrint)
        Me.Controls.Add(Me.cmdGrid)
        Me.Controls.Add(Me.cmdColour)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.gbDateCriteria)
        Me.Controls.Add(Me.gbReportOn)
        Me.Controls.Add(Me.gbAccountingDate)
        Me.Controls.Add(Me.gbTransactiondate)
        Me.Controls.Add(Me.cmdExit)
        Me.Controls.Add(Me.cmdRefresh)
        Me.Controls.Add(Me.cmdExcel)
        Me.Controls.Add(Me.nchkIgnoreBoth)
        Me.Controls.Add(Me.grAuditBankDetails)
        Me.Controls.Add(Me.lblIgnoreBoth)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.BarDockControl2)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject(Global.StringTable.GetString(1131262)), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = Global.StringTable.GetString(4786086)
        Me.Text = Global.StringTable.GetString(4786131)
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgAuditLdBankDetailsEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grAuditBankDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwAuditBankDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nchkIgnoreBoth.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbTransactiondate.ResumeLayout(False)
        Me.gbTransactiondate.PerformLayout()
        CType(Me.nchkAccount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAccountname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAccountCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAccountingDate.ResumeLayout(False)
        Me.gbAccountingDate.PerformLayout()
        CType(Me.ctxtOperatorname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nchkOperator.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ccboReportType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbReportOn.ResumeLayout(False)
        Me.gbReportOn.PerformLayout()
        CType(Me.nchkReportonAll.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbDateCriteria.ResumeLayout(False)
        Me.gbDateCriteria.PerformLayout()
        CType(Me.dtxtDateTo.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtxtDateTo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtxtDatefrom.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtxtDatefrom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.chkCboFreezeColumn.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.cboStyleFormats.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbProduct.ResumeLayout(False)
        CType(Me.ccboShowDetails.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
