<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAuditLDReports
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAuditLDReports))
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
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
        Me.gbAccountingDate = New System.Windows.Forms.GroupBox()
        Me.lblOperatorName = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtOperatorname = New DevExpress.XtraEditors.TextEdit()
        Me.nchkOperator = New DevExpress.XtraEditors.CheckEdit()
        Me.ccboReportType = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.gbReportOn = New System.Windows.Forms.GroupBox()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.nchkReportonAll = New DevExpress.XtraEditors.CheckEdit()
        Me.gbDateCriteria = New System.Windows.Forms.GroupBox()
        Me.dteDateTo = New DevExpress.XtraEditors.DateEdit()
        Me.dteDateFrom = New DevExpress.XtraEditors.DateEdit()
        Me.lblDateTo = New DevExpress.XtraEditors.LabelControl()
        Me.lblDateFrom = New DevExpress.XtraEditors.LabelControl()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.chkCboFreezeColumn = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.cmdColour = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdGrid = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdPrint = New DevExpress.XtraEditors.SimpleButton()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cboStyleFormats = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.gbProduct = New System.Windows.Forms.GroupBox()
        Me.ccboShowDetails = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.pnlTop = New DevExpress.XtraEditors.PanelControl()
        Me.FlowLayPnlCriteria = New System.Windows.Forms.FlowLayoutPanel()
        Me.grpboxClientCode = New System.Windows.Forms.GroupBox()
        Me.chkcboOwnCode = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.ChkOnlyTranmittedClients = New DevExpress.XtraEditors.CheckEdit()
        Me.pnlCmd = New DevExpress.XtraEditors.PanelControl()
        Me.SplitterControl1 = New DevExpress.XtraEditors.SplitterControl()
        Me.pnlMain = New DevExpress.XtraEditors.PanelControl()
        Me.grAuditBankDetails = New DevExpress.XtraGrid.GridControl()
        Me.grvwAuditBankDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgAuditLdBankDetailsEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAccountingDate.SuspendLayout()
        CType(Me.ctxtOperatorname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nchkOperator.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ccboReportType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbReportOn.SuspendLayout()
        CType(Me.nchkReportonAll.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbDateCriteria.SuspendLayout()
        CType(Me.dteDateTo.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteDateTo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteDateFrom.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteDateFrom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.chkCboFreezeColumn.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.cboStyleFormats.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbProduct.SuspendLayout()
        CType(Me.ccboShowDetails.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTop.SuspendLayout()
        Me.FlowLayPnlCriteria.SuspendLayout()
        Me.grpboxClientCode.SuspendLayout()
        CType(Me.chkcboOwnCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.ChkOnlyTranmittedClients.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlCmd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlCmd.SuspendLayout()
        CType(Me.pnlMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMain.SuspendLayout()
        CType(Me.grAuditBankDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwAuditBankDetails, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(1269, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 474)
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(1269, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 474)
        '
        'BarDockControl2
        '
        Me.BarDockControl2.CausesValidation = False
        Me.BarDockControl2.Dock = System.Windows.Forms.DockStyle.Right
        Me.BarDockControl2.Location = New System.Drawing.Point(1269, 0)
        Me.BarDockControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BarDockControl2.Size = New System.Drawing.Size(0, 474)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "add_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(1, "edit_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "delete_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(3, "saveall_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(4, "findcustomers_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(5, "viewonweb_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(6, "cancel_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("print_16x16.png", "images/print/print_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/print/print_16x16.png"), 7)
        Me.ImageCollectionNew.Images.SetKeyName(7, "print_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("refresh_16x16.png", "images/actions/refresh_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/refresh_16x16.png"), 8)
        Me.ImageCollectionNew.Images.SetKeyName(8, "refresh_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("refresh_16x16.png", "images/actions/refresh_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/refresh_16x16.png"), 9)
        Me.ImageCollectionNew.Images.SetKeyName(9, "refresh_16x16.png")
        '
        'cmdExit
        '
        Me.cmdExit.Image = CType(resources.GetObject("cmdExit.Image"), System.Drawing.Image)
        Me.cmdExit.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdExit.Location = New System.Drawing.Point(176, 4)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(31, 30)
        Me.cmdExit.TabIndex = 5
        Me.cmdExit.Text = "Exit"
        Me.cmdExit.ToolTip = "Ctrl+E - Click to Exit"
        Me.cmdExit.ToolTipController = Me.ToolTipController
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Image = CType(resources.GetObject("cmdRefresh.Image"), System.Drawing.Image)
        Me.cmdRefresh.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdRefresh.Location = New System.Drawing.Point(75, 4)
        Me.cmdRefresh.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(31, 30)
        Me.cmdRefresh.TabIndex = 2
        Me.cmdRefresh.Text = "Refresh"
        Me.cmdRefresh.ToolTip = "Ctrl+R - Click to Refresh the Data"
        Me.cmdRefresh.ToolTipController = Me.ToolTipController
        '
        'cmdExcel
        '
        Me.cmdExcel.Image = CType(resources.GetObject("cmdExcel.Image"), System.Drawing.Image)
        Me.cmdExcel.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdExcel.Location = New System.Drawing.Point(141, 4)
        Me.cmdExcel.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(31, 30)
        Me.cmdExcel.TabIndex = 4
        Me.cmdExcel.Text = "Excel"
        Me.cmdExcel.ToolTip = "Ctrl + C - Click to Export the Data in Excel Format"
        Me.cmdExcel.ToolTipController = Me.ToolTipController
        '
        'gbAccountingDate
        '
        Me.gbAccountingDate.Controls.Add(Me.lblOperatorName)
        Me.gbAccountingDate.Controls.Add(Me.ctxtOperatorname)
        Me.gbAccountingDate.Controls.Add(Me.nchkOperator)
        Me.gbAccountingDate.Font = New System.Drawing.Font("Bookman Old Style", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbAccountingDate.Location = New System.Drawing.Point(162, 62)
        Me.gbAccountingDate.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbAccountingDate.Name = "gbAccountingDate"
        Me.gbAccountingDate.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbAccountingDate.Size = New System.Drawing.Size(378, 50)
        Me.gbAccountingDate.TabIndex = 7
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
        Me.ctxtOperatorname.Location = New System.Drawing.Point(108, 18)
        Me.ctxtOperatorname.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ctxtOperatorname.Name = "ctxtOperatorname"
        Me.ctxtOperatorname.Properties.AutoHeight = False
        Me.ctxtOperatorname.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtOperatorname.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtOperatorname.Properties.MaxLength = 30
        Me.ctxtOperatorname.Size = New System.Drawing.Size(262, 23)
        Me.ctxtOperatorname.StyleController = Me.stccTextController
        Me.ctxtOperatorname.TabIndex = 0
        '
        'nchkOperator
        '
        Me.nchkOperator.Location = New System.Drawing.Point(126, -2)
        Me.nchkOperator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.nchkOperator.MenuManager = Me.brMainMenu
        Me.nchkOperator.Name = "nchkOperator"
        Me.nchkOperator.Properties.Caption = ""
        Me.nchkOperator.Size = New System.Drawing.Size(24, 19)
        Me.nchkOperator.TabIndex = 1
        '
        'ccboReportType
        '
        Me.ccboReportType.Location = New System.Drawing.Point(6, 20)
        Me.ccboReportType.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ccboReportType.MenuManager = Me.brMainMenu
        Me.ccboReportType.Name = "ccboReportType"
        Me.ccboReportType.Properties.AutoHeight = False
        Me.ccboReportType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ccboReportType.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ccboReportType.Properties.DropDownRows = 10
        Me.ccboReportType.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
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
        Me.gbReportOn.Location = New System.Drawing.Point(113, 4)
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
        Me.nchkReportonAll.Location = New System.Drawing.Point(133, -2)
        Me.nchkReportonAll.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.nchkReportonAll.MenuManager = Me.brMainMenu
        Me.nchkReportonAll.Name = "nchkReportonAll"
        Me.nchkReportonAll.Properties.Caption = ""
        Me.nchkReportonAll.Size = New System.Drawing.Size(24, 19)
        Me.nchkReportonAll.TabIndex = 2
        '
        'gbDateCriteria
        '
        Me.gbDateCriteria.Controls.Add(Me.dteDateTo)
        Me.gbDateCriteria.Controls.Add(Me.dteDateFrom)
        Me.gbDateCriteria.Controls.Add(Me.lblDateTo)
        Me.gbDateCriteria.Controls.Add(Me.lblDateFrom)
        Me.gbDateCriteria.Font = New System.Drawing.Font("Bookman Old Style", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbDateCriteria.Location = New System.Drawing.Point(378, 4)
        Me.gbDateCriteria.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbDateCriteria.Name = "gbDateCriteria"
        Me.gbDateCriteria.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbDateCriteria.Size = New System.Drawing.Size(289, 50)
        Me.gbDateCriteria.TabIndex = 2
        Me.gbDateCriteria.TabStop = False
        Me.gbDateCriteria.Text = " Transmit Date Criteria"
        '
        'dteDateTo
        '
        Me.dteDateTo.AllowDrop = True
        Me.dteDateTo.EditValue = New Date(CType(0, Long))
        Me.dteDateTo.EnterMoveNextControl = True
        Me.dteDateTo.Location = New System.Drawing.Point(174, 18)
        Me.dteDateTo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dteDateTo.Name = "dteDateTo"
        Me.dteDateTo.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dteDateTo.Properties.Appearance.Options.UseFont = True
        Me.dteDateTo.Properties.AutoHeight = False
        Me.dteDateTo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dteDateTo.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dteDateTo.Properties.CalendarTimeProperties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F4)
        Me.dteDateTo.Properties.CalendarTimeProperties.PopupBorderStyle = DevExpress.XtraEditors.Controls.PopupBorderStyles.[Default]
        Me.dteDateTo.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dteDateTo.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dteDateTo.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dteDateTo.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dteDateTo.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dteDateTo.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dteDateTo.Properties.NullDate = ""
        Me.dteDateTo.Size = New System.Drawing.Size(108, 23)
        Me.dteDateTo.StyleController = Me.stccTextController
        Me.dteDateTo.TabIndex = 1
        '
        'dteDateFrom
        '
        Me.dteDateFrom.AllowDrop = True
        Me.dteDateFrom.EditValue = New Date(CType(0, Long))
        Me.dteDateFrom.EnterMoveNextControl = True
        Me.dteDateFrom.Location = New System.Drawing.Point(42, 18)
        Me.dteDateFrom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dteDateFrom.Name = "dteDateFrom"
        Me.dteDateFrom.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dteDateFrom.Properties.Appearance.Options.UseFont = True
        Me.dteDateFrom.Properties.AutoHeight = False
        Me.dteDateFrom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dteDateFrom.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dteDateFrom.Properties.CalendarTimeProperties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F4)
        Me.dteDateFrom.Properties.CalendarTimeProperties.PopupBorderStyle = DevExpress.XtraEditors.Controls.PopupBorderStyles.[Default]
        Me.dteDateFrom.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.dteDateFrom.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dteDateFrom.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.dteDateFrom.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dteDateFrom.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.dteDateFrom.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dteDateFrom.Size = New System.Drawing.Size(108, 23)
        Me.dteDateFrom.StyleController = Me.stccTextController
        Me.dteDateFrom.TabIndex = 0
        '
        'lblDateTo
        '
        Me.lblDateTo.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDateTo.Location = New System.Drawing.Point(155, 21)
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
        Me.GroupBox1.Location = New System.Drawing.Point(827, 4)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(162, 50)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Freeze Column"
        '
        'chkCboFreezeColumn
        '
        Me.chkCboFreezeColumn.Location = New System.Drawing.Point(6, 18)
        Me.chkCboFreezeColumn.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkCboFreezeColumn.MenuManager = Me.brMainMenu
        Me.chkCboFreezeColumn.Name = "chkCboFreezeColumn"
        Me.chkCboFreezeColumn.Properties.AutoHeight = False
        Me.chkCboFreezeColumn.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.chkCboFreezeColumn.Size = New System.Drawing.Size(150, 23)
        Me.chkCboFreezeColumn.TabIndex = 0
        '
        'cmdColour
        '
        Me.cmdColour.Image = CType(resources.GetObject("cmdColour.Image"), System.Drawing.Image)
        Me.cmdColour.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdColour.Location = New System.Drawing.Point(40, 4)
        Me.cmdColour.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdColour.Name = "cmdColour"
        Me.cmdColour.Size = New System.Drawing.Size(31, 30)
        Me.cmdColour.TabIndex = 1
        Me.cmdColour.Text = "Color"
        Me.cmdColour.ToolTip = "Ctrl + L - Click to Colour the Grid"
        Me.cmdColour.ToolTipController = Me.ToolTipController
        '
        'cmdGrid
        '
        Me.cmdGrid.Image = CType(resources.GetObject("cmdGrid.Image"), System.Drawing.Image)
        Me.cmdGrid.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdGrid.Location = New System.Drawing.Point(5, 4)
        Me.cmdGrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdGrid.Name = "cmdGrid"
        Me.cmdGrid.Size = New System.Drawing.Size(31, 30)
        Me.cmdGrid.TabIndex = 0
        Me.cmdGrid.Text = "Grid"
        Me.cmdGrid.ToolTip = "Ctrl + G - Click to Design the Grid"
        Me.cmdGrid.ToolTipController = Me.ToolTipController
        '
        'cmdPrint
        '
        Me.cmdPrint.Image = CType(resources.GetObject("cmdPrint.Image"), System.Drawing.Image)
        Me.cmdPrint.ImageIndex = 1
        Me.cmdPrint.ImageList = Me.ImageCollection1
        Me.cmdPrint.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdPrint.Location = New System.Drawing.Point(108, 4)
        Me.cmdPrint.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(31, 30)
        Me.cmdPrint.TabIndex = 3
        Me.cmdPrint.ToolTip = "Ctrl + P - Click to Export the Data in Report Format"
        Me.cmdPrint.ToolTipController = Me.ToolTipController
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageSize = New System.Drawing.Size(24, 24)
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "Export.jpg")
        Me.ImageCollection1.Images.SetKeyName(1, "LD_PRINTER.png")
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.cboStyleFormats)
        Me.GroupBox2.Font = New System.Drawing.Font("Bookman Old Style", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(673, 4)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox2.Size = New System.Drawing.Size(148, 48)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Style Formats"
        '
        'cboStyleFormats
        '
        Me.cboStyleFormats.Location = New System.Drawing.Point(6, 20)
        Me.cboStyleFormats.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cboStyleFormats.Name = "cboStyleFormats"
        Me.cboStyleFormats.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboStyleFormats.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.cboStyleFormats.Properties.DropDownRows = 10
        Me.cboStyleFormats.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cboStyleFormats.Size = New System.Drawing.Size(136, 22)
        Me.cboStyleFormats.TabIndex = 0
        '
        'gbProduct
        '
        Me.gbProduct.Controls.Add(Me.ccboShowDetails)
        Me.gbProduct.Font = New System.Drawing.Font("Bookman Old Style", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbProduct.Location = New System.Drawing.Point(3, 4)
        Me.gbProduct.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbProduct.Name = "gbProduct"
        Me.gbProduct.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.gbProduct.Size = New System.Drawing.Size(104, 50)
        Me.gbProduct.TabIndex = 0
        Me.gbProduct.TabStop = False
        Me.gbProduct.Text = "Product"
        '
        'ccboShowDetails
        '
        Me.ccboShowDetails.Location = New System.Drawing.Point(6, 20)
        Me.ccboShowDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ccboShowDetails.MenuManager = Me.brMainMenu
        Me.ccboShowDetails.Name = "ccboShowDetails"
        Me.ccboShowDetails.Properties.AutoHeight = False
        Me.ccboShowDetails.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ccboShowDetails.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ccboShowDetails.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.ccboShowDetails.Size = New System.Drawing.Size(92, 23)
        Me.ccboShowDetails.StyleController = Me.stccTextController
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
        Me.pnlTop.Size = New System.Drawing.Size(1269, 155)
        Me.pnlTop.TabIndex = 0
        '
        'FlowLayPnlCriteria
        '
        Me.FlowLayPnlCriteria.Controls.Add(Me.gbProduct)
        Me.FlowLayPnlCriteria.Controls.Add(Me.gbReportOn)
        Me.FlowLayPnlCriteria.Controls.Add(Me.gbDateCriteria)
        Me.FlowLayPnlCriteria.Controls.Add(Me.GroupBox2)
        Me.FlowLayPnlCriteria.Controls.Add(Me.GroupBox1)
        Me.FlowLayPnlCriteria.Controls.Add(Me.grpboxClientCode)
        Me.FlowLayPnlCriteria.Controls.Add(Me.gbAccountingDate)
        Me.FlowLayPnlCriteria.Controls.Add(Me.GroupBox3)
        Me.FlowLayPnlCriteria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayPnlCriteria.Location = New System.Drawing.Point(2, 2)
        Me.FlowLayPnlCriteria.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.FlowLayPnlCriteria.Name = "FlowLayPnlCriteria"
        Me.FlowLayPnlCriteria.Size = New System.Drawing.Size(1054, 151)
        Me.FlowLayPnlCriteria.TabIndex = 0
        '
        'grpboxClientCode
        '
        Me.grpboxClientCode.Controls.Add(Me.chkcboOwnCode)
        Me.grpboxClientCode.Font = New System.Drawing.Font("Bookman Old Style", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpboxClientCode.Location = New System.Drawing.Point(3, 62)
        Me.grpboxClientCode.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grpboxClientCode.Name = "grpboxClientCode"
        Me.grpboxClientCode.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grpboxClientCode.Size = New System.Drawing.Size(153, 50)
        Me.grpboxClientCode.TabIndex = 5
        Me.grpboxClientCode.TabStop = False
        Me.grpboxClientCode.Text = "Client Code"
        Me.grpboxClientCode.Visible = False
        '
        'chkcboOwnCode
        '
        Me.chkcboOwnCode.Location = New System.Drawing.Point(6, 18)
        Me.chkcboOwnCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkcboOwnCode.Name = "chkcboOwnCode"
        Me.chkcboOwnCode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.chkcboOwnCode.Properties.Appearance.Options.UseFont = True
        Me.chkcboOwnCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.chkcboOwnCode.Properties.IncrementalSearch = True
        Me.chkcboOwnCode.Size = New System.Drawing.Size(141, 22)
        Me.chkcboOwnCode.TabIndex = 0
        Me.chkcboOwnCode.ToolTip = "Press F2 for search"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.LabelControl2)
        Me.GroupBox3.Controls.Add(Me.ChkOnlyTranmittedClients)
        Me.GroupBox3.Font = New System.Drawing.Font("Bookman Old Style", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(546, 62)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GroupBox3.Size = New System.Drawing.Size(233, 48)
        Me.GroupBox3.TabIndex = 8
        Me.GroupBox3.TabStop = False
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Location = New System.Drawing.Point(19, 20)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(153, 16)
        Me.LabelControl2.StyleController = Me.stccLabelController
        Me.LabelControl2.TabIndex = 53
        Me.LabelControl2.Text = "Only Transmitted Clients"
        '
        'ChkOnlyTranmittedClients
        '
        Me.ChkOnlyTranmittedClients.Location = New System.Drawing.Point(191, 18)
        Me.ChkOnlyTranmittedClients.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ChkOnlyTranmittedClients.MenuManager = Me.brMainMenu
        Me.ChkOnlyTranmittedClients.Name = "ChkOnlyTranmittedClients"
        Me.ChkOnlyTranmittedClients.Properties.Caption = ""
        Me.ChkOnlyTranmittedClients.Size = New System.Drawing.Size(24, 19)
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
        Me.pnlCmd.Location = New System.Drawing.Point(1056, 2)
        Me.pnlCmd.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlCmd.Name = "pnlCmd"
        Me.pnlCmd.Size = New System.Drawing.Size(211, 151)
        Me.pnlCmd.TabIndex = 1
        '
        'SplitterControl1
        '
        Me.SplitterControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.SplitterControl1.Location = New System.Drawing.Point(0, 155)
        Me.SplitterControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.SplitterControl1.Name = "SplitterControl1"
        Me.SplitterControl1.Size = New System.Drawing.Size(1269, 5)
        Me.SplitterControl1.TabIndex = 58
        Me.SplitterControl1.TabStop = False
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.grAuditBankDetails)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 160)
        Me.pnlMain.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(1269, 314)
        Me.pnlMain.TabIndex = 59
        '
        'grAuditBankDetails
        '
        Me.grAuditBankDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grAuditBankDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        GridLevelNode1.RelationName = "Level1"
        Me.grAuditBankDetails.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.grAuditBankDetails.Location = New System.Drawing.Point(2, 2)
        Me.grAuditBankDetails.MainView = Me.grvwAuditBankDetails
        Me.grAuditBankDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grAuditBankDetails.MenuManager = Me.brMainMenu
        Me.grAuditBankDetails.Name = "grAuditBankDetails"
        Me.grAuditBankDetails.Size = New System.Drawing.Size(1265, 310)
        Me.grAuditBankDetails.TabIndex = 9
        Me.grAuditBankDetails.ToolTipController = Me.ToolTipController
        Me.grAuditBankDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwAuditBankDetails})
        '
        'grvwAuditBankDetails
        '
        Me.grvwAuditBankDetails.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grvwAuditBankDetails.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grvwAuditBankDetails.Appearance.HeaderPanel.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.grvwAuditBankDetails.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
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
        'frmAuditLDReports
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1269, 474)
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
        Me.Text = "Audit Report"
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgAuditLdBankDetailsEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.dteDateTo.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteDateTo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteDateFrom.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteDateFrom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.chkCboFreezeColumn.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.cboStyleFormats.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbProduct.ResumeLayout(False)
        CType(Me.ccboShowDetails.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTop.ResumeLayout(False)
        Me.FlowLayPnlCriteria.ResumeLayout(False)
        Me.grpboxClientCode.ResumeLayout(False)
        CType(Me.chkcboOwnCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.ChkOnlyTranmittedClients.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlCmd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlCmd.ResumeLayout(False)
        CType(Me.pnlMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMain.ResumeLayout(False)
        CType(Me.grAuditBankDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwAuditBankDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
End Class
