Partial Class frmAuditLDTrailReports
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAuditLDTrailReports))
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
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDown.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'imgAuditLdBankDetailsEdit
        '
        Me.imgAuditLdBankDetailsEdit.ImageStream = CType(resources.GetObject("imgAuditLdBankDetailsEdit.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(0, "ADD.png")
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(1, "EDIT.png")
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(2, "DELETE.png")
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(3, "SAVE.png")
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(4, "View.png")
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(5, "SEARCH.png")
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(6, "NEW EXIT 24-1.png")
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(7, "PRINTER.png")
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(8, "REFRESH.png")
        Me.imgAuditLdBankDetailsEdit.Images.SetKeyName(9, "LD_REFRESH.png")
        '
        'ToolTipController
        '
        Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.RightCenter
        Me.ToolTipController.ToolTipType = DevExpress.Utils.ToolTipType.SuperTip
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
        Me.lblIgnoreBoth.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIgnoreBoth.Location = New System.Drawing.Point(820, 39)
        Me.lblIgnoreBoth.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblIgnoreBoth.Name = "lblIgnoreBoth"
        Me.lblIgnoreBoth.Size = New System.Drawing.Size(193, 16)
        Me.lblIgnoreBoth.StyleController = Me.stccLabelController
        Me.lblIgnoreBoth.TabIndex = 3
        Me.lblIgnoreBoth.Text = "Ignore Both Account && Operator"
        '
        'grAuditBankDetails
        '
        GridLevelNode1.RelationName = "Level1"
        Me.grAuditBankDetails.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.grAuditBankDetails.Location = New System.Drawing.Point(4, 115)
        Me.grAuditBankDetails.MainView = Me.grvwAuditBankDetails
        Me.grAuditBankDetails.MenuManager = Me.brMainMenu
        Me.grAuditBankDetails.Name = "grAuditBankDetails"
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
        'nchkIgnoreBoth
        '
        Me.nchkIgnoreBoth.Location = New System.Drawing.Point(1020, 37)
        Me.nchkIgnoreBoth.MenuManager = Me.brMainMenu
        Me.nchkIgnoreBoth.Name = "nchkIgnoreBoth"
        Me.nchkIgnoreBoth.Properties.Caption = ""
        Me.nchkIgnoreBoth.Size = New System.Drawing.Size(24, 21)
        Me.nchkIgnoreBoth.TabIndex = 6
        '
        'cmdExit
        '
        Me.cmdExit.Image = My.Resources.Resources.LD_EXIT
        Me.cmdExit.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdExit.Location = New System.Drawing.Point(1007, 4)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(31, 30)
        Me.cmdExit.TabIndex = 10
        Me.cmdExit.Text = "Exit"
        Me.cmdExit.ToolTip = "Ctrl+E - Click to Exit"
        Me.cmdExit.ToolTipController = Me.ToolTipController
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Image = My.Resources.Resources.LD_REFRESH
        Me.cmdRefresh.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdRefresh.Location = New System.Drawing.Point(906, 4)
        Me.cmdRefresh.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(31, 30)
        Me.cmdRefresh.TabIndex = 7
        Me.cmdRefresh.Text = "Refresh"
        Me.cmdRefresh.ToolTip = "Ctrl+R - Click to Refresh the Data"
        Me.cmdRefresh.ToolTipController = Me.ToolTipController
        '
        'cmdExcel
        '
        Me.cmdExcel.Image = My.Resources.Resources.LD_EXCEL
        Me.cmdExcel.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdExcel.Location = New System.Drawing.Point(972, 4)
        Me.cmdExcel.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(31, 30)
        Me.cmdExcel.TabIndex = 9
        Me.cmdExcel.Text = "Excel"
        Me.cmdExcel.ToolTip = "Ctrl + C - Click to Export the Data in Excel Format"
        Me.cmdExcel.ToolTipController = Me.ToolTipController
        '
        'gbTransactiondate
        '
        Me.gbTransactiondate.Controls.Add(Me.nchkAccount)
        Me.gbTransactiondate.Controls.Add(Me.blcCorrespondenceAddress)
        Me.gbTransactiondate.Controls.Add(Me.ctxtAccountname)
        Me.gbTransactiondate.Controls.Add(Me.ctxtAccountCode)
        Me.gbTransactiondate.Font = New System.Drawing.Font("Bookman Old Style", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbTransactiondate.Location = New System.Drawing.Point(5, 59)
        Me.gbTransactiondate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbTransactiondate.Name = "gbTransactiondate"
        Me.gbTransactiondate.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbTransactiondate.Size = New System.Drawing.Size(485, 50)
        Me.gbTransactiondate.TabIndex = 4
        Me.gbTransactiondate.TabStop = False
        Me.gbTransactiondate.Text = "Key Traverse Field   "
        '
        'nchkAccount
        '
        Me.nchkAccount.EditValue = True
        Me.nchkAccount.Location = New System.Drawing.Point(126, -3)
        Me.nchkAccount.MenuManager = Me.brMainMenu
        Me.nchkAccount.Name = "nchkAccount"
        Me.nchkAccount.Properties.Caption = ""
        Me.nchkAccount.Size = New System.Drawing.Size(24, 21)
        Me.nchkAccount.TabIndex = 1
        '
        'blcCorrespondenceAddress
        '
        Me.blcCorrespondenceAddress.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.blcCorrespondenceAddress.Location = New System.Drawing.Point(10, 23)
        Me.blcCorrespondenceAddress.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.blcCorrespondenceAddress.Name = "blcCorrespondenceAddress"
        Me.blcCorrespondenceAddress.Size = New System.Drawing.Size(87, 16)
        Me.blcCorrespondenceAddress.StyleController = Me.stccLabelController
        Me.blcCorrespondenceAddress.TabIndex = 0
        Me.blcCorrespondenceAddress.Text = "Account Name"
        '
        'ctxtAccountname
        '
        Me.ctxtAccountname.Enabled = False
        Me.ctxtAccountname.EnterMoveNextControl = True
        Me.ctxtAccountname.Location = New System.Drawing.Point(105, 19)
        Me.ctxtAccountname.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctxtAccountname.Name = "ctxtAccountname"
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
        Me.ctxtAccountCode.Name = "ctxtAccountCode"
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
        Me.gbAccountingDate.Font = New System.Drawing.Font("Bookman Old Style", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbAccountingDate.Location = New System.Drawing.Point(494, 59)
        Me.gbAccountingDate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbAccountingDate.Name = "gbAccountingDate"
        Me.gbAccountingDate.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbAccountingDate.Size = New System.Drawing.Size(378, 50)
        Me.gbAccountingDate.TabIndex = 5
        Me.gbAccountingDate.TabStop = False
        Me.gbAccountingDate.Text = "Key Traverse Field   "
        '
        'lblOperatorName
        '
        Me.lblOperatorName.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOperatorName.Location = New System.Drawing.Point(10, 23)
        Me.lblOperatorName.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblOperatorName.Name = "lblOperatorName"
        Me.lblOperatorName.Size = New System.Drawing.Size(92, 16)
        Me.lblOperatorName.StyleController = Me.stccLabelController
        Me.lblOperatorName.TabIndex = 0
        Me.lblOperatorName.Text = "Operator Name"
        '
        'ctxtOperatorname
        '
        Me.ctxtOperatorname.EnterMoveNextControl = True
        Me.ctxtOperatorname.Location = New System.Drawing.Point(109, 19)
        Me.ctxtOperatorname.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctxtOperatorname.Name = "ctxtOperatorname"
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
        Me.nchkOperator.Name = "nchkOperator"
        Me.nchkOperator.Properties.Caption = ""
        Me.nchkOperator.Size = New System.Drawing.Size(24, 21)
        Me.nchkOperator.TabIndex = 1
        '
        'ccboReportType
        '
        Me.ccboReportType.Location = New System.Drawing.Point(6, 20)
        Me.ccboReportType.MenuManager = Me.brMainMenu
        Me.ccboReportType.Name = "ccboReportType"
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
        Me.gbReportOn.Font = New System.Drawing.Font("Bookman Old Style", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbReportOn.Location = New System.Drawing.Point(108, 2)
        Me.gbReportOn.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbReportOn.Name = "gbReportOn"
        Me.gbReportOn.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbReportOn.Size = New System.Drawing.Size(259, 50)
        Me.gbReportOn.TabIndex = 1
        Me.gbReportOn.TabStop = False
        Me.gbReportOn.Text = "Report On "
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Location = New System.Drawing.Point(107, 0)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(16, 16)
        Me.LabelControl1.StyleController = Me.stccLabelController
        Me.LabelControl1.TabIndex = 51
        Me.LabelControl1.Text = "All"
        '
        'nchkReportonAll
        '
        Me.nchkReportonAll.EditValue = True
        Me.nchkReportonAll.Location = New System.Drawing.Point(133, -3)
        Me.nchkReportonAll.MenuManager = Me.brMainMenu
        Me.nchkReportonAll.Name = "nchkReportonAll"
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
        Me.gbDateCriteria.Font = New System.Drawing.Font("Bookman Old Style", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbDateCriteria.Location = New System.Drawing.Point(366, 2)
        Me.gbDateCriteria.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbDateCriteria.Name = "gbDateCriteria"
        Me.gbDateCriteria.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbDateCriteria.Size = New System.Drawing.Size(280, 50)
        Me.gbDateCriteria.TabIndex = 2
        Me.gbDateCriteria.TabStop = False
        Me.gbDateCriteria.Text = "Transmit Date Criteria"
        '
        'dtxtDateTo
        '
        Me.dtxtDateTo.AllowDrop = True
        Me.dtxtDateTo.EditValue = New Date(CType(0, Long))
        Me.dtxtDateTo.EnterMoveNextControl = True
        Me.dtxtDateTo.Location = New System.Drawing.Point(174, 21)
        Me.dtxtDateTo.Name = "dtxtDateTo"
        Me.dtxtDateTo.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtxtDateTo.Properties.Appearance.Options.UseFont = True
        Me.dtxtDateTo.Properties.AutoHeight = False
        Me.dtxtDateTo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtxtDateTo.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dtxtDateTo.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtxtDateTo.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dtxtDateTo.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtxtDateTo.Properties.Mask.EditMask = "dd/MM/yyyy"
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
        Me.dtxtDatefrom.Name = "dtxtDatefrom"
        Me.dtxtDatefrom.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtxtDatefrom.Properties.Appearance.Options.UseFont = True
        Me.dtxtDatefrom.Properties.AutoHeight = False
        Me.dtxtDatefrom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtxtDatefrom.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dtxtDatefrom.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtxtDatefrom.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dtxtDatefrom.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtxtDatefrom.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dtxtDatefrom.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dtxtDatefrom.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtxtDatefrom.Size = New System.Drawing.Size(100, 23)
        Me.dtxtDatefrom.StyleController = Me.stccTextController
        Me.dtxtDatefrom.TabIndex = 2
        '
        'lblDateTo
        '
        Me.lblDateTo.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateTo.Location = New System.Drawing.Point(152, 23)
        Me.lblDateTo.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblDateTo.Name = "lblDateTo"
        Me.lblDateTo.Size = New System.Drawing.Size(14, 16)
        Me.lblDateTo.StyleController = Me.stccLabelController
        Me.lblDateTo.TabIndex = 1
        Me.lblDateTo.Text = "To"
        '
        'lblDateFrom
        '
        Me.lblDateFrom.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateFrom.Location = New System.Drawing.Point(6, 22)
        Me.lblDateFrom.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblDateFrom.Name = "lblDateFrom"
        Me.lblDateFrom.Size = New System.Drawing.Size(30, 16)
        Me.lblDateFrom.StyleController = Me.stccLabelController
        Me.lblDateFrom.TabIndex = 0
        Me.lblDateFrom.Text = "From"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkCboFreezeColumn)
        Me.GroupBox1.Font = New System.Drawing.Font("Bookman Old Style", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(876, 59)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(162, 50)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Freeze Column"
        '
        'chkCboFreezeColumn
        '
        Me.chkCboFreezeColumn.Location = New System.Drawing.Point(6, 19)
        Me.chkCboFreezeColumn.MenuManager = Me.brMainMenu
        Me.chkCboFreezeColumn.Name = "chkCboFreezeColumn"
        Me.chkCboFreezeColumn.Properties.AutoHeight = False
        Me.chkCboFreezeColumn.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.chkCboFreezeColumn.Size = New System.Drawing.Size(150, 23)
        Me.chkCboFreezeColumn.TabIndex = 17
        '
        'cmdColour
        '
        Me.cmdColour.Image = My.Resources.Resources.LD_Color
        Me.cmdColour.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdColour.Location = New System.Drawing.Point(871, 4)
        Me.cmdColour.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdColour.Name = "cmdColour"
        Me.cmdColour.Size = New System.Drawing.Size(31, 30)
        Me.cmdColour.TabIndex = 22
        Me.cmdColour.Text = "Color"
        Me.cmdColour.ToolTip = "Ctrl + L - Click to Colour the Grid"
        Me.cmdColour.ToolTipController = Me.ToolTipController
        '
        'cmdGrid
        '
        Me.cmdGrid.Image = My.Resources.Resources.LD_GRIDOPTION
        Me.cmdGrid.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdGrid.Location = New System.Drawing.Point(836, 4)
        Me.cmdGrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdGrid.Name = "cmdGrid"
        Me.cmdGrid.Size = New System.Drawing.Size(31, 30)
        Me.cmdGrid.TabIndex = 27
        Me.cmdGrid.Text = "Grid"
        Me.cmdGrid.ToolTip = "Ctrl + G - Click to Design the Grid"
        Me.cmdGrid.ToolTipController = Me.ToolTipController
        '
        'cmdPrint
        '
        Me.cmdPrint.ImageIndex = 7
        Me.cmdPrint.ImageList = Me.imgAuditLdBankDetailsEdit
        Me.cmdPrint.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.cmdPrint.Location = New System.Drawing.Point(939, 4)
        Me.cmdPrint.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(31, 30)
        Me.cmdPrint.TabIndex = 37
        Me.cmdPrint.ToolTip = "Ctrl + P - Click to Export the Data in Report Format"
        Me.cmdPrint.ToolTipController = Me.ToolTipController
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cboStyleFormats)
        Me.GroupBox2.Font = New System.Drawing.Font("Bookman Old Style", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(646, 3)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(168, 48)
        Me.GroupBox2.TabIndex = 41
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Style Formats"
        '
        'cboStyleFormats
        '
        Me.cboStyleFormats.Location = New System.Drawing.Point(6, 20)
        Me.cboStyleFormats.Name = "cboStyleFormats"
        Me.cboStyleFormats.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboStyleFormats.Properties.DropDownRows = 10
        Me.cboStyleFormats.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboStyleFormats.Size = New System.Drawing.Size(156, 22)
        Me.cboStyleFormats.TabIndex = 0
        '
        'gbProduct
        '
        Me.gbProduct.Controls.Add(Me.ccboShowDetails)
        Me.gbProduct.Font = New System.Drawing.Font("Bookman Old Style", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbProduct.Location = New System.Drawing.Point(5, 2)
        Me.gbProduct.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbProduct.Name = "gbProduct"
        Me.gbProduct.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbProduct.Size = New System.Drawing.Size(104, 50)
        Me.gbProduct.TabIndex = 46
        Me.gbProduct.TabStop = False
        Me.gbProduct.Text = "Product"
        '
        'ccboShowDetails
        '
        Me.ccboShowDetails.Location = New System.Drawing.Point(6, 20)
        Me.ccboShowDetails.MenuManager = Me.brMainMenu
        Me.ccboShowDetails.Name = "ccboShowDetails"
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
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmAuditLDTrailReports"
        Me.Text = "LD Client Brokerage Report"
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
