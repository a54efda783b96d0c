Partial Class frmRptAccountSummary
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRptAccountSummary))
        Me.grAccountSummary = New DevExpress.XtraGrid.GridControl()
        Me.grvAccountSummary = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.stccCheckController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl5 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.lblTotalInward = New DevExpress.XtraEditors.LabelControl()
        Me.lblVerifyTotal = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.lblTotalInwardcount = New DevExpress.XtraEditors.LabelControl()
        Me.lblAccntopenpending = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.lblrejectcount = New DevExpress.XtraEditors.LabelControl()
        Me.lblTransmitTotal = New DevExpress.XtraEditors.LabelControl()
        Me.lblReject = New DevExpress.XtraEditors.LabelControl()
        Me.lblTransmitcount = New DevExpress.XtraEditors.LabelControl()
        Me.lblmakerToatal = New DevExpress.XtraEditors.LabelControl()
        Me.lblPunchedpending = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl()
        Me.cboBranch = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.cboWindowSetting = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.cboZone = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.dtpFromdate = New DevExpress.XtraEditors.DateEdit()
        Me.cboRegion = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.dtpToDate = New DevExpress.XtraEditors.DateEdit()
        Me.PnlHead1 = New DevExpress.XtraEditors.PanelControl()
        Me.cboFirmNumber = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.cboReportOption = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.cboUser = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.imglist = New DevExpress.Utils.ImageCollection(Me.components)
        Me.cmdExcel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.GridSplitContainer1 = New DevExpress.XtraGrid.GridSplitContainer()
        CType(Me.grAccountSummary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvAccountSummary, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccCheckController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl5.SuspendLayout()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        CType(Me.cboBranch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboWindowSetting.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.cboZone.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpFromdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpFromdate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboRegion.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpToDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtpToDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PnlHead1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlHead1.SuspendLayout()
        CType(Me.cboFirmNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboReportOption.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboUser.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.imglist, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridSplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GridSplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grAccountSummary
        '
        Me.grAccountSummary.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grAccountSummary.Font = New System.Drawing.Font(Global.WindowsApplication1.My.Resources.ResMessages.FontKalamName, 9.0!)
        Me.grAccountSummary.Location = New System.Drawing.Point(0, 107)
        Me.grAccountSummary.MainView = Me.grvAccountSummary
        Me.grAccountSummary.Name = "grAccountSummary"
        Me.grAccountSummary.Size = New System.Drawing.Size(998, 336)
        Me.grAccountSummary.TabIndex = 328
        Me.grAccountSummary.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvAccountSummary})
        '
        'grvAccountSummary
        '
        Me.grvAccountSummary.Appearance.HeaderPanel.Font = New System.Drawing.Font(Global.WindowsApplication1.My.Resources.ResMessages.FontKalamName, 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grvAccountSummary.Appearance.HeaderPanel.Options.UseFont = True
        Me.grvAccountSummary.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grvAccountSummary.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grvAccountSummary.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.grvAccountSummary.Appearance.Row.Font = New System.Drawing.Font(Global.WindowsApplication1.My.Resources.ResMessages.FontKalamName, 9.0!)
        Me.grvAccountSummary.Appearance.Row.Options.UseFont = True
        Me.grvAccountSummary.Appearance.Row.Options.UseTextOptions = True
        Me.grvAccountSummary.Appearance.Row.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.grvAccountSummary.ColumnPanelRowHeight = 40
        Me.grvAccountSummary.GridControl = Me.grAccountSummary
        Me.grvAccountSummary.Name = "grvAccountSummary"
        Me.grvAccountSummary.OptionsView.ColumnAutoWidth = False
        Me.grvAccountSummary.OptionsView.RowAutoHeight = True
        Me.grvAccountSummary.OptionsView.ShowAutoFilterRow = True
        Me.grvAccountSummary.OptionsView.ShowFooter = True
        Me.grvAccountSummary.OptionsView.ShowGroupPanel = False
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.BackColor = System.Drawing.Color.White
        Me.stccTextController.Appearance.Font = New System.Drawing.Font(Global.WindowsApplication1.My.Resources.ResMessages.FontKalamName, 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseBackColor = True
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font(Global.WindowsApplication1.My.Resources.ResMessages.FontKalamName, 9.0!)
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font(Global.WindowsApplication1.My.Resources.ResMessages.FontKalamName, 9.0!)
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font(Global.WindowsApplication1.My.Resources.ResMessages.FontKalamName, 9.0!)
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font(Global.WindowsApplication1.My.Resources.ResMessages.FontKalamName, 9.0!)
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font(Global.WindowsApplication1.My.Resources.ResMessages.FontKalamName, 9.0!)
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(172, 10)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(41, 16)
        Me.LabelControl2.StyleController = Me.stccLabelController
        Me.LabelControl2.TabIndex = 312
        Me.LabelControl2.Text = "तक"
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font(Global.WindowsApplication1.My.Resources.ResMessages.FontKalamName, 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font(Global.WindowsApplication1.My.Resources.ResMessages.FontKalamName, 9.0!)
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font(Global.WindowsApplication1.My.Resources.ResMessages.FontKalamName, 9.0!)
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font(Global.WindowsApplication1.My.Resources.ResMessages.FontKalamName, 9.0!)
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font(Global.WindowsApplication1.My.Resources.ResMessages.FontKalamName, 9.0!)
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font(Global.WindowsApplication1.My.Resources.ResMessages.FontKalamName, 9.0!)
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(13, 10)
        Me.LabelControl3.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(42, 16)
        Me.LabelControl3.StyleController = Me.stccLabelController
        Me.LabelControl3.TabIndex = 314
        Me.LabelControl3.Text = "विंडो नं:"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(10, 35)
        Me.LabelControl4.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(85, 16)
        Me.LabelControl4.StyleController = Me.stccLabelController
        Me.LabelControl4.TabIndex = 317
        Me.LabelControl4.Text = "रिपोर्ट प्रकार:"
        '
        'stccCheckController
        '
        Me.stccCheckController.Appearance.Font = New System.Drawing.Font(Global.WindowsApplication1.My.Resources.ResMessages.FontKalamName, 9.0!)
        Me.stccCheckController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccCheckController.Appearance.Options.UseFont = True
        Me.stccCheckController.Appearance.Options.UseForeColor = True
        Me.stccCheckController.AppearanceDisabled.Font = New System.Drawing.Font(Global.WindowsApplication1.My.Resources.ResMessages.FontKalamName, 9.0!)
        Me.stccCheckController.AppearanceDisabled.Options.UseFont = True
        Me.stccCheckController.AppearanceDropDown.Font = New System.Drawing.Font(Global.WindowsApplication1.My.Resources.ResMessages.FontKalamName, 9.0!)
        Me.stccCheckController.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.stccCheckController.AppearanceDropDown.Options.UseFont = True
        Me.stccCheckController.AppearanceDropDown.Options.UseForeColor = True
        Me.stccCheckController.AppearanceDropDownHeader.Font = New System.Drawing.Font(Global.WindowsApplication1.My.Resources.ResMessages.FontKalamName, 9.0!)
        Me.stccCheckController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.stccCheckController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccCheckController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stccCheckController.AppearanceFocused.Font = New System.Drawing.Font(Global.WindowsApplication1.My.Resources.ResMessages.FontKalamName, 9.0!)
        Me.stccCheckController.AppearanceFocused.ForeColor = System.Drawing.Color.Blue
        Me.stccCheckController.AppearanceFocused.Options.UseFont = True
        Me.stccCheckController.AppearanceFocused.Options.UseForeColor = True
        Me.stccCheckController.AppearanceReadOnly.Font = New System.Drawing.Font(Global.WindowsApplication1.My.Resources.ResMessages.FontKalamName, 9.0!)
        Me.stccCheckController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccCheckController.AppearanceReadOnly.Options.UseFont = True
        Me.stccCheckController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(6, 10)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(30, 16)
        Me.LabelControl1.StyleController = Me.stccLabelController
        Me.LabelControl1.TabIndex = 308
        Me.LabelControl1.Text = "दिनांक"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.PanelControl5)
        Me.PanelControl1.Controls.Add(Me.PanelControl4)
        Me.PanelControl1.Controls.Add(Me.PanelControl3)
        Me.PanelControl1.Controls.Add(Me.PnlHead1)
        Me.PanelControl1.Controls.Add(Me.PanelControl2)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(998, 107)
        Me.PanelControl1.TabIndex = 326
        '
        'PanelControl5
        '
        Me.PanelControl5.Controls.Add(Me.LabelControl13)
        Me.PanelControl5.Controls.Add(Me.LabelControl10)
        Me.PanelControl5.Controls.Add(Me.LabelControl12)
        Me.PanelControl5.Controls.Add(Me.lblTotalInward)
        Me.PanelControl5.Controls.Add(Me.lblVerifyTotal)
        Me.PanelControl5.Controls.Add(Me.LabelControl8)
        Me.PanelControl5.Controls.Add(Me.lblTotalInwardcount)
        Me.PanelControl5.Controls.Add(Me.lblAccntopenpending)
        Me.PanelControl5.Controls.Add(Me.LabelControl7)
        Me.PanelControl5.Controls.Add(Me.lblrejectcount)
        Me.PanelControl5.Controls.Add(Me.lblTransmitTotal)
        Me.PanelControl5.Controls.Add(Me.lblReject)
        Me.PanelControl5.Controls.Add(Me.lblTransmitcount)
        Me.PanelControl5.Controls.Add(Me.lblmakerToatal)
        Me.PanelControl5.Controls.Add(Me.lblPunchedpending)
        Me.PanelControl5.Location = New System.Drawing.Point(248, 72)
        Me.PanelControl5.Name = "PanelControl5"
        Me.PanelControl5.Size = New System.Drawing.Size(742, 28)
        Me.PanelControl5.TabIndex = 358
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(372, 5)
        Me.LabelControl13.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(4, 16)
        Me.LabelControl13.StyleController = Me.stccLabelController
        Me.LabelControl13.TabIndex = 360
        Me.LabelControl13.Text = ":"
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(669, 5)
        Me.LabelControl10.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(4, 16)
        Me.LabelControl10.StyleController = Me.stccLabelController
        Me.LabelControl10.TabIndex = 359
        Me.LabelControl10.Text = ":"
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(231, 5)
        Me.LabelControl12.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(4, 16)
        Me.LabelControl12.StyleController = Me.stccLabelController
        Me.LabelControl12.TabIndex = 358
        Me.LabelControl12.Text = ":"
        '
        'lblTotalInward
        '
        Me.lblTotalInward.Location = New System.Drawing.Point(6, 5)
        Me.lblTotalInward.Margin = New System.Windows.Forms.Padding(2)
        Me.lblTotalInward.Name = "lblTotalInward"
        Me.lblTotalInward.Size = New System.Drawing.Size(82, 16)
        Me.lblTotalInward.StyleController = Me.stccLabelController
        Me.lblTotalInward.TabIndex = 341
        Me.lblTotalInward.Text = "लॉग आउट समय:"
        '
        'lblVerifyTotal
        '
        Me.lblVerifyTotal.Appearance.ForeColor = System.Drawing.Color.Red
        Me.lblVerifyTotal.Appearance.Options.UseForeColor = True
        Me.lblVerifyTotal.Location = New System.Drawing.Point(380, 5)
        Me.lblVerifyTotal.Margin = New System.Windows.Forms.Padding(2)
        Me.lblVerifyTotal.Name = "lblVerifyTotal"
        Me.lblVerifyTotal.Size = New System.Drawing.Size(0, 16)
        Me.lblVerifyTotal.StyleController = Me.stccLabelController
        Me.lblVerifyTotal.TabIndex = 348
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(529, 5)
        Me.LabelControl8.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(4, 16)
        Me.LabelControl8.StyleController = Me.stccLabelController
        Me.LabelControl8.TabIndex = 357
        Me.LabelControl8.Text = ":"
        '
        'lblTotalInwardcount
        '
        Me.lblTotalInwardcount.Appearance.ForeColor = System.Drawing.Color.Red
        Me.lblTotalInwardcount.Appearance.Options.UseForeColor = True
        Me.lblTotalInwardcount.Location = New System.Drawing.Point(101, 5)
        Me.lblTotalInwardcount.Margin = New System.Windows.Forms.Padding(2)
        Me.lblTotalInwardcount.Name = "lblTotalInwardcount"
        Me.lblTotalInwardcount.Size = New System.Drawing.Size(0, 16)
        Me.lblTotalInwardcount.StyleController = Me.stccLabelController
        Me.lblTotalInwardcount.TabIndex = 342
        '
        'lblAccntopenpending
        '
        Me.lblAccntopenpending.Location = New System.Drawing.Point(299, 5)
        Me.lblAccntopenpending.Margin = New System.Windows.Forms.Padding(2)
        Me.lblAccntopenpending.Name = "lblAccntopenpending"
        Me.lblAccntopenpending.Size = New System.Drawing.Size(68, 16)
        Me.lblAccntopenpending.StyleController = Me.stccLabelController
        Me.lblAccntopenpending.TabIndex = 347
        Me.lblAccntopenpending.Text = "खाते उघडणे:"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(93, 5)
        Me.LabelControl7.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(4, 16)
        Me.LabelControl7.StyleController = Me.stccLabelController
        Me.LabelControl7.TabIndex = 356
        Me.LabelControl7.Text = ":"
        '
        'lblrejectcount
        '
        Me.lblrejectcount.Appearance.ForeColor = System.Drawing.Color.Red
        Me.lblrejectcount.Appearance.Options.UseForeColor = True
        Me.lblrejectcount.Location = New System.Drawing.Point(679, 5)
        Me.lblrejectcount.Margin = New System.Windows.Forms.Padding(2)
        Me.lblrejectcount.Name = "lblrejectcount"
        Me.lblrejectcount.Size = New System.Drawing.Size(0, 16)
        Me.lblrejectcount.StyleController = Me.stccLabelController
        Me.lblrejectcount.TabIndex = 352
        '
        'lblTransmitTotal
        '
        Me.lblTransmitTotal.Location = New System.Drawing.Point(436, 5)
        Me.lblTransmitTotal.Margin = New System.Windows.Forms.Padding(2)
        Me.lblTransmitTotal.Name = "lblTransmitTotal"
        Me.lblTransmitTotal.Size = New System.Drawing.Size(88, 16)
        Me.lblTransmitTotal.StyleController = Me.stccLabelController
        Me.lblTransmitTotal.TabIndex = 349
        Me.lblTransmitTotal.Text = "खात्यासाठी:"
        '
        'lblReject
        '
        Me.lblReject.Location = New System.Drawing.Point(592, 5)
        Me.lblReject.Margin = New System.Windows.Forms.Padding(2)
        Me.lblReject.Name = "lblReject"
        Me.lblReject.Size = New System.Drawing.Size(72, 16)
        Me.lblReject.StyleController = Me.stccLabelController
        Me.lblReject.TabIndex = 351
        Me.lblReject.Text = "नामंजूर:"
        '
        'lblTransmitcount
        '
        Me.lblTransmitcount.Appearance.ForeColor = System.Drawing.Color.Red
        Me.lblTransmitcount.Appearance.Options.UseForeColor = True
        Me.lblTransmitcount.Location = New System.Drawing.Point(537, 5)
        Me.lblTransmitcount.Margin = New System.Windows.Forms.Padding(2)
        Me.lblTransmitcount.Name = "lblTransmitcount"
        Me.lblTransmitcount.Size = New System.Drawing.Size(0, 16)
        Me.lblTransmitcount.StyleController = Me.stccLabelController
        Me.lblTransmitcount.TabIndex = 350
        '
        'lblmakerToatal
        '
        Me.lblmakerToatal.Appearance.ForeColor = System.Drawing.Color.Red
        Me.lblmakerToatal.Appearance.Options.UseForeColor = True
        Me.lblmakerToatal.Location = New System.Drawing.Point(242, 5)
        Me.lblmakerToatal.Margin = New System.Windows.Forms.Padding(2)
        Me.lblmakerToatal.Name = "lblmakerToatal"
        Me.lblmakerToatal.Size = New System.Drawing.Size(0, 16)
        Me.lblmakerToatal.StyleController = Me.stccLabelController
        Me.lblmakerToatal.TabIndex = 346
        '
        'lblPunchedpending
        '
        Me.lblPunchedpending.Location = New System.Drawing.Point(156, 5)
        Me.lblPunchedpending.Margin = New System.Windows.Forms.Padding(2)
        Me.lblPunchedpending.Name = "lblPunchedpending"
        Me.lblPunchedpending.Size = New System.Drawing.Size(71, 16)
        Me.lblPunchedpending.StyleController = Me.stccLabelController
        Me.lblPunchedpending.TabIndex = 345
        Me.lblPunchedpending.Text = "पंच केलेले:"
        '
        'PanelControl4
        '
        Me.PanelControl4.Controls.Add(Me.cboBranch)
        Me.PanelControl4.Controls.Add(Me.LabelControl3)
        Me.PanelControl4.Controls.Add(Me.LabelControl9)
        Me.PanelControl4.Controls.Add(Me.cboWindowSetting)
        Me.PanelControl4.Location = New System.Drawing.Point(607, 5)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(244, 63)
        Me.PanelControl4.TabIndex = 355
        '
        'cboBranch
        '
        Me.cboBranch.Location = New System.Drawing.Point(114, 7)
        Me.cboBranch.Margin = New System.Windows.Forms.Padding(2)
        Me.cboBranch.Name = "cboBranch"
        Me.cboBranch.Properties.AllowMultiSelect = True
        Me.cboBranch.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboBranch.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cboBranch.Size = New System.Drawing.Size(123, 22)
        Me.cboBranch.StyleController = Me.stccTextController
        Me.cboBranch.TabIndex = 2
        Me.cboBranch.TabStop = False
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(13, 35)
        Me.LabelControl9.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(95, 16)
        Me.LabelControl9.StyleController = Me.stccLabelController
        Me.LabelControl9.TabIndex = 13
        Me.LabelControl9.Text = "विन्डो सेटिंग्ज:"
        '
        'cboWindowSetting
        '
        Me.cboWindowSetting.Location = New System.Drawing.Point(114, 31)
        Me.cboWindowSetting.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cboWindowSetting.Name = "cboWindowSetting"
        Me.cboWindowSetting.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboWindowSetting.Properties.Items.AddRange(New Object() {"", "न राखणे", "राखणे", "घट्ट बंद"})
        Me.cboWindowSetting.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboWindowSetting.Size = New System.Drawing.Size(123, 22)
        Me.cboWindowSetting.StyleController = Me.stccTextController
        Me.cboWindowSetting.TabIndex = 6
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.cboZone)
        Me.PanelControl3.Controls.Add(Me.LabelControl1)
        Me.PanelControl3.Controls.Add(Me.LabelControl14)
        Me.PanelControl3.Controls.Add(Me.dtpFromdate)
        Me.PanelControl3.Controls.Add(Me.LabelControl2)
        Me.PanelControl3.Controls.Add(Me.cboRegion)
        Me.PanelControl3.Controls.Add(Me.LabelControl11)
        Me.PanelControl3.Controls.Add(Me.dtpToDate)
        Me.PanelControl3.Location = New System.Drawing.Point(248, 5)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(353, 63)
        Me.PanelControl3.TabIndex = 354
        '
        'cboZone
        '
        Me.cboZone.Location = New System.Drawing.Point(44, 7)
        Me.cboZone.Margin = New System.Windows.Forms.Padding(2)
        Me.cboZone.Name = "cboZone"
        Me.cboZone.Properties.AllowMultiSelect = True
        Me.cboZone.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboZone.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cboZone.Size = New System.Drawing.Size(123, 22)
        Me.cboZone.StyleController = Me.stccTextController
        Me.cboZone.TabIndex = 0
        Me.cboZone.TabStop = False
        '
        'LabelControl14
        '
        Me.LabelControl14.Location = New System.Drawing.Point(6, 35)
        Me.LabelControl14.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(38, 16)
        Me.LabelControl14.StyleController = Me.stccLabelController
        Me.LabelControl14.TabIndex = 330
        Me.LabelControl14.Text = "पासून"
        '
        'dtpFromdate
        '
        Me.dtpFromdate.EditValue = Nothing
        Me.dtpFromdate.Location = New System.Drawing.Point(44, 31)
        Me.dtpFromdate.Margin = New System.Windows.Forms.Padding(2)
        Me.dtpFromdate.Name = "dtpFromdate"
        Me.dtpFromdate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtpFromdate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtpFromdate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dtpFromdate.Size = New System.Drawing.Size(123, 22)
        Me.dtpFromdate.StyleController = Me.stccTextController
        Me.dtpFromdate.TabIndex = 6
        '
        'cboRegion
        '
        Me.cboRegion.Location = New System.Drawing.Point(220, 7)
        Me.cboRegion.Margin = New System.Windows.Forms.Padding(2)
        Me.cboRegion.Name = "cboRegion"
        Me.cboRegion.Properties.AllowMultiSelect = True
        Me.cboRegion.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboRegion.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cboRegion.Size = New System.Drawing.Size(123, 22)
        Me.cboRegion.StyleController = Me.stccTextController
        Me.cboRegion.TabIndex = 1
        Me.cboRegion.TabStop = False
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(172, 35)
        Me.LabelControl11.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(14, 16)
        Me.LabelControl11.StyleController = Me.stccLabelController
        Me.LabelControl11.TabIndex = 331
        Me.LabelControl11.Text = "पर्यंत"
        '
        'dtpToDate
        '
        Me.dtpToDate.EditValue = Nothing
        Me.dtpToDate.Location = New System.Drawing.Point(220, 31)
        Me.dtpToDate.Margin = New System.Windows.Forms.Padding(2)
        Me.dtpToDate.Name = "dtpToDate"
        Me.dtpToDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtpToDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtpToDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dtpToDate.Size = New System.Drawing.Size(123, 22)
        Me.dtpToDate.StyleController = Me.stccTextController
        Me.dtpToDate.TabIndex = 7
        '
        'PnlHead1
        '
        Me.PnlHead1.Controls.Add(Me.cboFirmNumber)
        Me.PnlHead1.Controls.Add(Me.LabelControl4)
        Me.PnlHead1.Controls.Add(Me.cboReportOption)
        Me.PnlHead1.Controls.Add(Me.LabelControl5)
        Me.PnlHead1.Controls.Add(Me.cboUser)
        Me.PnlHead1.Controls.Add(Me.LabelControl6)
        Me.PnlHead1.Location = New System.Drawing.Point(5, 5)
        Me.PnlHead1.Name = "PnlHead1"
        Me.PnlHead1.Size = New System.Drawing.Size(237, 95)
        Me.PnlHead1.TabIndex = 353
        '
        'cboFirmNumber
        '
        Me.cboFirmNumber.Location = New System.Drawing.Point(103, 7)
        Me.cboFirmNumber.Margin = New System.Windows.Forms.Padding(2)
        Me.cboFirmNumber.Name = "cboFirmNumber"
        Me.cboFirmNumber.Properties.AllowMultiSelect = True
        Me.cboFirmNumber.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboFirmNumber.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cboFirmNumber.Size = New System.Drawing.Size(123, 22)
        Me.cboFirmNumber.StyleController = Me.stccTextController
        Me.cboFirmNumber.TabIndex = 340
        Me.cboFirmNumber.TabStop = False
        '
        'cboReportOption
        '
        Me.cboReportOption.Location = New System.Drawing.Point(103, 32)
        Me.cboReportOption.Margin = New System.Windows.Forms.Padding(2)
        Me.cboReportOption.Name = "cboReportOption"
        Me.cboReportOption.Properties.AllowMultiSelect = True
        Me.cboReportOption.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboReportOption.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cboReportOption.Size = New System.Drawing.Size(123, 22)
        Me.cboReportOption.StyleController = Me.stccTextController
        Me.cboReportOption.TabIndex = 3
        Me.cboReportOption.TabStop = False
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(10, 60)
        Me.LabelControl5.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(28, 16)
        Me.LabelControl5.StyleController = Me.stccLabelController
        Me.LabelControl5.TabIndex = 336
        Me.LabelControl5.Text = "यूजर:"
        '
        'cboUser
        '
        Me.cboUser.Location = New System.Drawing.Point(103, 56)
        Me.cboUser.Margin = New System.Windows.Forms.Padding(2)
        Me.cboUser.Name = "cboUser"
        Me.cboUser.Properties.AllowMultiSelect = True
        Me.cboUser.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboUser.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cboUser.Size = New System.Drawing.Size(123, 22)
        Me.cboUser.StyleController = Me.stccTextController
        Me.cboUser.TabIndex = 5
        Me.cboUser.TabStop = False
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(10, 10)
        Me.LabelControl6.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(79, 16)
        Me.LabelControl6.StyleController = Me.stccLabelController
        Me.LabelControl6.TabIndex = 339
        Me.LabelControl6.Text = "फर्म नंबर:"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.cmdExit)
        Me.PanelControl2.Controls.Add(Me.cmdExcel)
        Me.PanelControl2.Controls.Add(Me.cmdRefresh)
        Me.PanelControl2.Location = New System.Drawing.Point(857, 5)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(133, 63)
        Me.PanelControl2.TabIndex = 335
        '
        'cmdExit
        '
        Me.cmdExit.Appearance.Font = New System.Drawing.Font(Global.WindowsApplication1.My.Resources.ResMessages.FontKalamName, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.Appearance.Options.UseFont = True
        Me.cmdExit.Appearance.Options.UseTextOptions = True
        Me.cmdExit.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.cmdExit.ImageOptions.ImageIndex = 2
        Me.cmdExit.ImageOptions.ImageList = Me.imglist
        Me.cmdExit.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdExit.Location = New System.Drawing.Point(89, 18)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(36, 30)
        Me.cmdExit.StyleController = Me.stccTextController
        Me.cmdExit.TabIndex = 1
        Me.cmdExit.Text = "बाहेर पडणे "
        Me.cmdExit.ToolTip = "बाहेर पडणे ( ESC )"
        '
        'imglist
        '
        Me.imglist.ImageSize = New System.Drawing.Size(24, 24)
        Me.imglist.ImageStream = CType(resources.GetObject("imglist.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imglist.Images.SetKeyName(0, "page_refresh.png")
        Me.imglist.Images.SetKeyName(1, "Excel.png")
        Me.imglist.Images.SetKeyName(2, "Exit.png")
        '
        'cmdExcel
        '
        Me.cmdExcel.Appearance.Font = New System.Drawing.Font(Global.WindowsApplication1.My.Resources.ResMessages.FontKalamName, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExcel.Appearance.Options.UseFont = True
        Me.cmdExcel.Appearance.Options.UseTextOptions = True
        Me.cmdExcel.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.cmdExcel.ImageOptions.ImageIndex = 1
        Me.cmdExcel.ImageOptions.ImageList = Me.imglist
        Me.cmdExcel.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdExcel.Location = New System.Drawing.Point(49, 18)
        Me.cmdExcel.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(36, 30)
        Me.cmdExcel.StyleController = Me.stccTextController
        Me.cmdExcel.TabIndex = 2
        Me.cmdExcel.Text = "एक्सेल"
        Me.cmdExcel.ToolTip = "एक्सेल ( Alt + X )"
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Appearance.Font = New System.Drawing.Font(Global.WindowsApplication1.My.Resources.ResMessages.FontKalamName, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdRefresh.Appearance.Options.UseFont = True
        Me.cmdRefresh.Appearance.Options.UseTextOptions = True
        Me.cmdRefresh.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.cmdRefresh.ImageOptions.ImageIndex = 0
        Me.cmdRefresh.ImageOptions.ImageList = Me.imglist
        Me.cmdRefresh.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdRefresh.Location = New System.Drawing.Point(9, 18)
        Me.cmdRefresh.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(36, 30)
        Me.cmdRefresh.StyleController = Me.stccTextController
        Me.cmdRefresh.TabIndex = 0
        Me.cmdRefresh.Text = "रिफ्रेश"
        Me.cmdRefresh.ToolTip = "रिफ्रेश ( Ctrl + R )"
        '
        'GridSplitContainer1
        '
        Me.GridSplitContainer1.Grid = Nothing
        Me.GridSplitContainer1.Location = New System.Drawing.Point(0, 109)
        Me.GridSplitContainer1.Name = "GridSplitContainer1"
        Me.GridSplitContainer1.Size = New System.Drawing.Size(866, 328)
        Me.GridSplitContainer1.TabIndex = 328
        '
        'frmRptAccountSummary
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(998, 443)
        Me.Controls.Add(Me.grAccountSummary)
        Me.Controls.Add(Me.PanelControl1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderEffect = DevExpress.XtraEditors.FormBorderEffect.Shadow
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmRptAccountSummary"
        Me.Text = "खाते सारांश रिपोर्ट "
        CType(Me.grAccountSummary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvAccountSummary, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccCheckController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl5.ResumeLayout(False)
        Me.PanelControl5.PerformLayout()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        Me.PanelControl4.PerformLayout()
        CType(Me.cboBranch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboWindowSetting.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        Me.PanelControl3.PerformLayout()
        CType(Me.cboZone.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpFromdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpFromdate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboRegion.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpToDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtpToDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PnlHead1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlHead1.ResumeLayout(False)
        Me.PnlHead1.PerformLayout()
        CType(Me.cboFirmNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboReportOption.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboUser.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.imglist, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridSplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GridSplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
