Partial Class FrmCyteVoforInstclient
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCyteVoforInstclient))
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.tbpageBrokerage = New DevExpress.XtraTab.XtraTabControl()
        Me.tbpgJobbing = New DevExpress.XtraTab.XtraTabPage()
        Me.grconldjobbingbrokerage = New DevExpress.XtraGrid.GridControl()
        Me.grvwldjobbingbrokerage = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grcoljobbexchg = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcoljobbbooktype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcoljobbbrokcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcoljobbvalidupto = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcoljobbproddesc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcoljobbgroupcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcoljobbprodcd = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Broktranno = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tbpgExtra = New DevExpress.XtraTab.XtraTabPage()
        Me.grconldextrabrokerage = New DevExpress.XtraGrid.GridControl()
        Me.grvwextrabrokerage = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grcolextraexchg = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcolextrabooktype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcolextrachargecode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcolextravalidupto = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcolextraproddesc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcolextragroupcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcolextraprodcd = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tbpgDelivery = New DevExpress.XtraTab.XtraTabPage()
        Me.grconlddeliverybrokerage = New DevExpress.XtraGrid.GridControl()
        Me.grvwlddeliverybrokerage = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grcoldelivexchg = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcoldelivbooktype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcoldelivchargecode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcoldelivvalidupto = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcoldelivproddesc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcoldelivgroupcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcoldelivprodcd = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tbpgTurnover = New DevExpress.XtraTab.XtraTabPage()
        Me.grconldturnoverbrokerage = New DevExpress.XtraGrid.GridControl()
        Me.grvwldturnoverbrokerage = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grcolturnoverexchg = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcolturnoverbooktype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcolturnoverchargecode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcolturnovervalidupto = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcolturnoverproddesc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcolturnovergroupcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcolturnoverprodcd = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tbpgCarry = New DevExpress.XtraTab.XtraTabPage()
        Me.grconldcarryforwardbrokerage = New DevExpress.XtraGrid.GridControl()
        Me.grvwldcarryforbrokerage = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grcolcarryforexchange = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcolcarryforbooktype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcolcarryforbrokcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcolcarryforvalidupto = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcolcarryforproddesc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcolcarryforgrpcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grpBasicDetails = New DevExpress.XtraEditors.GroupControl()
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl()
        Me.lblclientname = New DevExpress.XtraEditors.LabelControl()
        Me.Rdgrprecselection = New DevExpress.XtraEditors.RadioGroup()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtldclientcode = New DevExpress.XtraEditors.TextEdit()
        Me.chkentireclient = New DevExpress.XtraEditors.CheckEdit()
        Me.stccCheckController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.ccboclient = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.chkentirefamily = New DevExpress.XtraEditors.CheckEdit()
        Me.chkEntirebranch = New DevExpress.XtraEditors.CheckEdit()
        Me.PanelControl5 = New DevExpress.XtraEditors.PanelControl()
        Me.ccbofamily = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.ccboBranch = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.rdgrpclienttype = New DevExpress.XtraEditors.RadioGroup()
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdExcel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.ccboFirmnumber = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.ctxtFirmnumber = New DevExpress.XtraEditors.TextEdit()
        Me.lblFirmnumber = New DevExpress.XtraEditors.LabelControl()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbpageBrokerage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpageBrokerage.SuspendLayout()
        Me.tbpgJobbing.SuspendLayout()
        CType(Me.grconldjobbingbrokerage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwldjobbingbrokerage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpgExtra.SuspendLayout()
        CType(Me.grconldextrabrokerage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwextrabrokerage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpgDelivery.SuspendLayout()
        CType(Me.grconlddeliverybrokerage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwlddeliverybrokerage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpgTurnover.SuspendLayout()
        CType(Me.grconldturnoverbrokerage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwldturnoverbrokerage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpgCarry.SuspendLayout()
        CType(Me.grconldcarryforwardbrokerage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwldcarryforbrokerage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpBasicDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBasicDetails.SuspendLayout()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        CType(Me.Rdgrprecselection.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtldclientcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkentireclient.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccCheckController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.ccboclient.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkentirefamily.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkEntirebranch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl5.SuspendLayout()
        CType(Me.ccbofamily.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.ccboBranch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rdgrpclienttype.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ccboFirmnumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtFirmnumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'tbpageBrokerage
        '
        Me.tbpageBrokerage.Appearance.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbpageBrokerage.Appearance.Options.UseFont = True
        Me.tbpageBrokerage.AppearancePage.Header.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Bold)
        Me.tbpageBrokerage.AppearancePage.Header.Options.UseFont = True
        Me.tbpageBrokerage.AppearancePage.Header.Options.UseTextOptions = True
        Me.tbpageBrokerage.AppearancePage.Header.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tbpageBrokerage.AppearancePage.HeaderActive.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Bold)
        Me.tbpageBrokerage.AppearancePage.HeaderActive.Options.UseFont = True
        Me.tbpageBrokerage.AppearancePage.HeaderActive.Options.UseTextOptions = True
        Me.tbpageBrokerage.AppearancePage.HeaderActive.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tbpageBrokerage.AppearancePage.HeaderDisabled.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Bold)
        Me.tbpageBrokerage.AppearancePage.HeaderDisabled.Options.UseFont = True
        Me.tbpageBrokerage.AppearancePage.HeaderDisabled.Options.UseTextOptions = True
        Me.tbpageBrokerage.AppearancePage.HeaderDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tbpageBrokerage.AppearancePage.HeaderHotTracked.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Bold)
        Me.tbpageBrokerage.AppearancePage.HeaderHotTracked.Options.UseFont = True
        Me.tbpageBrokerage.AppearancePage.HeaderHotTracked.Options.UseTextOptions = True
        Me.tbpageBrokerage.AppearancePage.HeaderHotTracked.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tbpageBrokerage.AppearancePage.PageClient.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Bold)
        Me.tbpageBrokerage.AppearancePage.PageClient.Options.UseFont = True
        Me.tbpageBrokerage.AppearancePage.PageClient.Options.UseTextOptions = True
        Me.tbpageBrokerage.AppearancePage.PageClient.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tbpageBrokerage.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tbpageBrokerage.Location = New System.Drawing.Point(0, 181)
        Me.tbpageBrokerage.Margin = New System.Windows.Forms.Padding(2)
        Me.tbpageBrokerage.MultiLine = DevExpress.Utils.DefaultBoolean.[True]
        Me.tbpageBrokerage.Name = "tbpageBrokerage"
        Me.tbpageBrokerage.SelectedTabPage = Me.tbpgJobbing
        Me.tbpageBrokerage.Size = New System.Drawing.Size(614, 247)
        Me.tbpageBrokerage.TabIndex = 0
        Me.tbpageBrokerage.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tbpgJobbing, Me.tbpgExtra, Me.tbpgDelivery, Me.tbpgTurnover, Me.tbpgCarry})
        '
        'tbpgJobbing
        '
        Me.tbpgJobbing.Controls.Add(Me.grconldjobbingbrokerage)
        Me.tbpgJobbing.Margin = New System.Windows.Forms.Padding(2)
        Me.tbpgJobbing.Name = "tbpgJobbing"
        Me.tbpgJobbing.Size = New System.Drawing.Size(608, 220)
        Me.tbpgJobbing.Text = "JOBBING"
        '
        'grconldjobbingbrokerage
        '
        Me.grconldjobbingbrokerage.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grconldjobbingbrokerage.Location = New System.Drawing.Point(3, 1)
        Me.grconldjobbingbrokerage.MainView = Me.grvwldjobbingbrokerage
        Me.grconldjobbingbrokerage.Margin = New System.Windows.Forms.Padding(2)
        Me.grconldjobbingbrokerage.Name = "grconldjobbingbrokerage"
        Me.grconldjobbingbrokerage.Size = New System.Drawing.Size(551, 214)
        Me.grconldjobbingbrokerage.TabIndex = 282
        Me.grconldjobbingbrokerage.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwldjobbingbrokerage})
        '
        'grvwldjobbingbrokerage
        '
        Me.grvwldjobbingbrokerage.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.grcoljobbexchg, Me.grcoljobbbooktype, Me.grcoljobbbrokcode, Me.grcoljobbvalidupto, Me.grcoljobbproddesc, Me.grcoljobbgroupcode, Me.grcoljobbprodcd, Me.Broktranno, Me.GridColumn1})
        Me.grvwldjobbingbrokerage.DetailHeight = 272
        Me.grvwldjobbingbrokerage.GridControl = Me.grconldjobbingbrokerage
        Me.grvwldjobbingbrokerage.Name = "grvwldjobbingbrokerage"
        Me.grvwldjobbingbrokerage.OptionsBehavior.Editable = False
        Me.grvwldjobbingbrokerage.OptionsView.ShowGroupPanel = False
        '
        'grcoljobbexchg
        '
        Me.grcoljobbexchg.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grcoljobbexchg.AppearanceCell.Options.UseFont = True
        Me.grcoljobbexchg.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcoljobbexchg.AppearanceHeader.Options.UseFont = True
        Me.grcoljobbexchg.Caption = "Excg"
        Me.grcoljobbexchg.FieldName = "exchg"
        Me.grcoljobbexchg.MinWidth = 15
        Me.grcoljobbexchg.Name = "grcoljobbexchg"
        Me.grcoljobbexchg.OptionsColumn.AllowEdit = False
        Me.grcoljobbexchg.Visible = True
        Me.grcoljobbexchg.VisibleIndex = 1
        Me.grcoljobbexchg.Width = 52
        '
        'grcoljobbbooktype
        '
        Me.grcoljobbbooktype.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grcoljobbbooktype.AppearanceCell.Options.UseFont = True
        Me.grcoljobbbooktype.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcoljobbbooktype.AppearanceHeader.Options.UseFont = True
        Me.grcoljobbbooktype.Caption = "Booktype"
        Me.grcoljobbbooktype.FieldName = "booktype"
        Me.grcoljobbbooktype.MinWidth = 15
        Me.grcoljobbbooktype.Name = "grcoljobbbooktype"
        Me.grcoljobbbooktype.OptionsColumn.AllowEdit = False
        Me.grcoljobbbooktype.Visible = True
        Me.grcoljobbbooktype.VisibleIndex = 2
        Me.grcoljobbbooktype.Width = 83
        '
        'grcoljobbbrokcode
        '
        Me.grcoljobbbrokcode.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grcoljobbbrokcode.AppearanceCell.Options.UseFont = True
        Me.grcoljobbbrokcode.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcoljobbbrokcode.AppearanceHeader.Options.UseFont = True
        Me.grcoljobbbrokcode.Caption = "Chargecode"
        Me.grcoljobbbrokcode.FieldName = "brokcode"
        Me.grcoljobbbrokcode.MinWidth = 15
        Me.grcoljobbbrokcode.Name = "grcoljobbbrokcode"
        Me.grcoljobbbrokcode.Visible = True
        Me.grcoljobbbrokcode.VisibleIndex = 3
        Me.grcoljobbbrokcode.Width = 83
        '
        'grcoljobbvalidupto
        '
        Me.grcoljobbvalidupto.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grcoljobbvalidupto.AppearanceCell.Options.UseFont = True
        Me.grcoljobbvalidupto.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcoljobbvalidupto.AppearanceHeader.Options.UseFont = True
        Me.grcoljobbvalidupto.Caption = "Valid Upto"
        Me.grcoljobbvalidupto.FieldName = "validupto"
        Me.grcoljobbvalidupto.MinWidth = 15
        Me.grcoljobbvalidupto.Name = "grcoljobbvalidupto"
        Me.grcoljobbvalidupto.Visible = True
        Me.grcoljobbvalidupto.VisibleIndex = 4
        Me.grcoljobbvalidupto.Width = 83
        '
        'grcoljobbproddesc
        '
        Me.grcoljobbproddesc.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grcoljobbproddesc.AppearanceCell.Options.UseFont = True
        Me.grcoljobbproddesc.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcoljobbproddesc.AppearanceHeader.Options.UseFont = True
        Me.grcoljobbproddesc.Caption = "Prod Desc"
        Me.grcoljobbproddesc.FieldName = "proddesc"
        Me.grcoljobbproddesc.MinWidth = 15
        Me.grcoljobbproddesc.Name = "grcoljobbproddesc"
        Me.grcoljobbproddesc.OptionsColumn.AllowEdit = False
        Me.grcoljobbproddesc.Visible = True
        Me.grcoljobbproddesc.VisibleIndex = 5
        Me.grcoljobbproddesc.Width = 88
        '
        'grcoljobbgroupcode
        '
        Me.grcoljobbgroupcode.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grcoljobbgroupcode.AppearanceCell.Options.UseFont = True
        Me.grcoljobbgroupcode.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcoljobbgroupcode.AppearanceHeader.Options.UseFont = True
        Me.grcoljobbgroupcode.Caption = "Group"
        Me.grcoljobbgroupcode.FieldName = "groupCode"
        Me.grcoljobbgroupcode.MinWidth = 15
        Me.grcoljobbgroupcode.Name = "grcoljobbgroupcode"
        Me.grcoljobbgroupcode.OptionsColumn.AllowEdit = False
        Me.grcoljobbgroupcode.Width = 56
        '
        'grcoljobbprodcd
        '
        Me.grcoljobbprodcd.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grcoljobbprodcd.AppearanceCell.Options.UseFont = True
        Me.grcoljobbprodcd.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcoljobbprodcd.AppearanceHeader.Options.UseFont = True
        Me.grcoljobbprodcd.Caption = "Prodcd"
        Me.grcoljobbprodcd.FieldName = "prodcd"
        Me.grcoljobbprodcd.MinWidth = 15
        Me.grcoljobbprodcd.Name = "grcoljobbprodcd"
        Me.grcoljobbprodcd.Width = 56
        '
        'Broktranno
        '
        Me.Broktranno.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Broktranno.AppearanceCell.Options.UseFont = True
        Me.Broktranno.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.Broktranno.AppearanceHeader.Options.UseFont = True
        Me.Broktranno.Caption = "Broktranno"
        Me.Broktranno.FieldName = "mode"
        Me.Broktranno.MinWidth = 15
        Me.Broktranno.Name = "Broktranno"
        Me.Broktranno.Width = 56
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn1.AppearanceCell.Options.UseFont = True
        Me.GridColumn1.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.GridColumn1.AppearanceHeader.Options.UseFont = True
        Me.GridColumn1.Caption = "ClientCode"
        Me.GridColumn1.FieldName = "Clientcode"
        Me.GridColumn1.MinWidth = 15
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        '
        'tbpgExtra
        '
        Me.tbpgExtra.Controls.Add(Me.grconldextrabrokerage)
        Me.tbpgExtra.Margin = New System.Windows.Forms.Padding(2)
        Me.tbpgExtra.Name = "tbpgExtra"
        Me.tbpgExtra.Size = New System.Drawing.Size(608, 220)
        Me.tbpgExtra.Text = "EXTRA PREMIUM"
        '
        'grconldextrabrokerage
        '
        Me.grconldextrabrokerage.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grconldextrabrokerage.Location = New System.Drawing.Point(3, 1)
        Me.grconldextrabrokerage.MainView = Me.grvwextrabrokerage
        Me.grconldextrabrokerage.Margin = New System.Windows.Forms.Padding(2)
        Me.grconldextrabrokerage.Name = "grconldextrabrokerage"
        Me.grconldextrabrokerage.Size = New System.Drawing.Size(551, 214)
        Me.grconldextrabrokerage.TabIndex = 289
        Me.grconldextrabrokerage.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwextrabrokerage})
        '
        'grvwextrabrokerage
        '
        Me.grvwextrabrokerage.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.grcolextraexchg, Me.grcolextrabooktype, Me.grcolextrachargecode, Me.grcolextravalidupto, Me.grcolextraproddesc, Me.grcolextragroupcode, Me.grcolextraprodcd, Me.GridColumn4, Me.GridColumn2})
        Me.grvwextrabrokerage.DetailHeight = 272
        Me.grvwextrabrokerage.GridControl = Me.grconldextrabrokerage
        Me.grvwextrabrokerage.Name = "grvwextrabrokerage"
        Me.grvwextrabrokerage.OptionsBehavior.Editable = False
        Me.grvwextrabrokerage.OptionsView.ShowGroupPanel = False
        '
        'grcolextraexchg
        '
        Me.grcolextraexchg.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcolextraexchg.AppearanceCell.Options.UseFont = True
        Me.grcolextraexchg.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcolextraexchg.AppearanceHeader.Options.UseFont = True
        Me.grcolextraexchg.Caption = "Excg"
        Me.grcolextraexchg.FieldName = "exchg"
        Me.grcolextraexchg.MinWidth = 15
        Me.grcolextraexchg.Name = "grcolextraexchg"
        Me.grcolextraexchg.OptionsColumn.AllowEdit = False
        Me.grcolextraexchg.Visible = True
        Me.grcolextraexchg.VisibleIndex = 1
        Me.grcolextraexchg.Width = 52
        '
        'grcolextrabooktype
        '
        Me.grcolextrabooktype.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcolextrabooktype.AppearanceCell.Options.UseFont = True
        Me.grcolextrabooktype.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcolextrabooktype.AppearanceHeader.Options.UseFont = True
        Me.grcolextrabooktype.Caption = "Booktype"
        Me.grcolextrabooktype.FieldName = "booktype"
        Me.grcolextrabooktype.MinWidth = 15
        Me.grcolextrabooktype.Name = "grcolextrabooktype"
        Me.grcolextrabooktype.OptionsColumn.AllowEdit = False
        Me.grcolextrabooktype.Visible = True
        Me.grcolextrabooktype.VisibleIndex = 2
        Me.grcolextrabooktype.Width = 83
        '
        'grcolextrachargecode
        '
        Me.grcolextrachargecode.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcolextrachargecode.AppearanceCell.Options.UseFont = True
        Me.grcolextrachargecode.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcolextrachargecode.AppearanceHeader.Options.UseFont = True
        Me.grcolextrachargecode.Caption = "Chargecode"
        Me.grcolextrachargecode.FieldName = "brokcode"
        Me.grcolextrachargecode.MinWidth = 15
        Me.grcolextrachargecode.Name = "grcolextrachargecode"
        Me.grcolextrachargecode.Visible = True
        Me.grcolextrachargecode.VisibleIndex = 3
        Me.grcolextrachargecode.Width = 83
        '
        'grcolextravalidupto
        '
        Me.grcolextravalidupto.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcolextravalidupto.AppearanceCell.Options.UseFont = True
        Me.grcolextravalidupto.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcolextravalidupto.AppearanceHeader.Options.UseFont = True
        Me.grcolextravalidupto.Caption = "Valid Upto"
        Me.grcolextravalidupto.FieldName = "validupto"
        Me.grcolextravalidupto.MinWidth = 15
        Me.grcolextravalidupto.Name = "grcolextravalidupto"
        Me.grcolextravalidupto.Visible = True
        Me.grcolextravalidupto.VisibleIndex = 4
        Me.grcolextravalidupto.Width = 83
        '
        'grcolextraproddesc
        '
        Me.grcolextraproddesc.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcolextraproddesc.AppearanceCell.Options.UseFont = True
        Me.grcolextraproddesc.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcolextraproddesc.AppearanceHeader.Options.UseFont = True
        Me.grcolextraproddesc.Caption = "Prod Desc"
        Me.grcolextraproddesc.FieldName = "proddesc"
        Me.grcolextraproddesc.MinWidth = 15
        Me.grcolextraproddesc.Name = "grcolextraproddesc"
        Me.grcolextraproddesc.OptionsColumn.AllowEdit = False
        Me.grcolextraproddesc.Visible = True
        Me.grcolextraproddesc.VisibleIndex = 5
        Me.grcolextraproddesc.Width = 88
        '
        'grcolextragroupcode
        '
        Me.grcolextragroupcode.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcolextragroupcode.AppearanceCell.Options.UseFont = True
        Me.grcolextragroupcode.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcolextragroupcode.AppearanceHeader.Options.UseFont = True
        Me.grcolextragroupcode.Caption = "Group"
        Me.grcolextragroupcode.FieldName = "groupCode"
        Me.grcolextragroupcode.MinWidth = 15
        Me.grcolextragroupcode.Name = "grcolextragroupcode"
        Me.grcolextragroupcode.OptionsColumn.AllowEdit = False
        Me.grcolextragroupcode.Width = 56
        '
        'grcolextraprodcd
        '
        Me.grcolextraprodcd.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcolextraprodcd.AppearanceCell.Options.UseFont = True
        Me.grcolextraprodcd.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcolextraprodcd.AppearanceHeader.Options.UseFont = True
        Me.grcolextraprodcd.Caption = "Prodcd"
        Me.grcolextraprodcd.FieldName = "prodcd"
        Me.grcolextraprodcd.MinWidth = 15
        Me.grcolextraprodcd.Name = "grcolextraprodcd"
        Me.grcolextraprodcd.Width = 56
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.GridColumn4.AppearanceCell.Options.UseFont = True
        Me.GridColumn4.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.GridColumn4.AppearanceHeader.Options.UseFont = True
        Me.GridColumn4.Caption = "GridColumn4"
        Me.GridColumn4.FieldName = "mode"
        Me.GridColumn4.MinWidth = 15
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Width = 56
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.GridColumn2.AppearanceCell.Options.UseFont = True
        Me.GridColumn2.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.GridColumn2.AppearanceHeader.Options.UseFont = True
        Me.GridColumn2.Caption = "ClientCode"
        Me.GridColumn2.FieldName = "Clientcode"
        Me.GridColumn2.MinWidth = 15
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 0
        '
        'tbpgDelivery
        '
        Me.tbpgDelivery.Controls.Add(Me.grconlddeliverybrokerage)
        Me.tbpgDelivery.Margin = New System.Windows.Forms.Padding(2)
        Me.tbpgDelivery.Name = "tbpgDelivery"
        Me.tbpgDelivery.Size = New System.Drawing.Size(608, 220)
        Me.tbpgDelivery.Text = "DELIVERY"
        '
        'grconlddeliverybrokerage
        '
        Me.grconlddeliverybrokerage.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grconlddeliverybrokerage.Location = New System.Drawing.Point(3, 1)
        Me.grconlddeliverybrokerage.MainView = Me.grvwlddeliverybrokerage
        Me.grconlddeliverybrokerage.Margin = New System.Windows.Forms.Padding(2)
        Me.grconlddeliverybrokerage.Name = "grconlddeliverybrokerage"
        Me.grconlddeliverybrokerage.Size = New System.Drawing.Size(551, 214)
        Me.grconlddeliverybrokerage.TabIndex = 286
        Me.grconlddeliverybrokerage.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwlddeliverybrokerage})
        '
        'grvwlddeliverybrokerage
        '
        Me.grvwlddeliverybrokerage.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.grcoldelivexchg, Me.grcoldelivbooktype, Me.grcoldelivchargecode, Me.grcoldelivvalidupto, Me.grcoldelivproddesc, Me.grcoldelivgroupcode, Me.grcoldelivprodcd, Me.GridColumn5, Me.GridColumn3})
        Me.grvwlddeliverybrokerage.DetailHeight = 272
        Me.grvwlddeliverybrokerage.GridControl = Me.grconlddeliverybrokerage
        Me.grvwlddeliverybrokerage.Name = "grvwlddeliverybrokerage"
        Me.grvwlddeliverybrokerage.OptionsBehavior.Editable = False
        Me.grvwlddeliverybrokerage.OptionsView.ShowGroupPanel = False
        '
        'grcoldelivexchg
        '
        Me.grcoldelivexchg.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcoldelivexchg.AppearanceCell.Options.UseFont = True
        Me.grcoldelivexchg.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcoldelivexchg.AppearanceHeader.Options.UseFont = True
        Me.grcoldelivexchg.Caption = "Excg"
        Me.grcoldelivexchg.FieldName = "exchg"
        Me.grcoldelivexchg.MinWidth = 15
        Me.grcoldelivexchg.Name = "grcoldelivexchg"
        Me.grcoldelivexchg.OptionsColumn.AllowEdit = False
        Me.grcoldelivexchg.Visible = True
        Me.grcoldelivexchg.VisibleIndex = 1
        Me.grcoldelivexchg.Width = 52
        '
        'grcoldelivbooktype
        '
        Me.grcoldelivbooktype.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcoldelivbooktype.AppearanceCell.Options.UseFont = True
        Me.grcoldelivbooktype.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcoldelivbooktype.AppearanceHeader.Options.UseFont = True
        Me.grcoldelivbooktype.Caption = "Booktype"
        Me.grcoldelivbooktype.FieldName = "booktype"
        Me.grcoldelivbooktype.MinWidth = 15
        Me.grcoldelivbooktype.Name = "grcoldelivbooktype"
        Me.grcoldelivbooktype.OptionsColumn.AllowEdit = False
        Me.grcoldelivbooktype.Visible = True
        Me.grcoldelivbooktype.VisibleIndex = 2
        Me.grcoldelivbooktype.Width = 83
        '
        'grcoldelivchargecode
        '
        Me.grcoldelivchargecode.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcoldelivchargecode.AppearanceCell.Options.UseFont = True
        Me.grcoldelivchargecode.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcoldelivchargecode.AppearanceHeader.Options.UseFont = True
        Me.grcoldelivchargecode.Caption = "Chargecode"
        Me.grcoldelivchargecode.FieldName = "brokcode"
        Me.grcoldelivchargecode.MinWidth = 15
        Me.grcoldelivchargecode.Name = "grcoldelivchargecode"
        Me.grcoldelivchargecode.Visible = True
        Me.grcoldelivchargecode.VisibleIndex = 3
        Me.grcoldelivchargecode.Width = 83
        '
        'grcoldelivvalidupto
        '
        Me.grcoldelivvalidupto.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcoldelivvalidupto.AppearanceCell.Options.UseFont = True
        Me.grcoldelivvalidupto.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcoldelivvalidupto.AppearanceHeader.Options.UseFont = True
        Me.grcoldelivvalidupto.Caption = "Valid Upto"
        Me.grcoldelivvalidupto.FieldName = "validupto"
        Me.grcoldelivvalidupto.MinWidth = 15
        Me.grcoldelivvalidupto.Name = "grcoldelivvalidupto"
        Me.grcoldelivvalidupto.Visible = True
        Me.grcoldelivvalidupto.VisibleIndex = 4
        Me.grcoldelivvalidupto.Width = 83
        '
        'grcoldelivproddesc
        '
        Me.grcoldelivproddesc.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcoldelivproddesc.AppearanceCell.Options.UseFont = True
        Me.grcoldelivproddesc.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcoldelivproddesc.AppearanceHeader.Options.UseFont = True
        Me.grcoldelivproddesc.Caption = "Prod Desc"
        Me.grcoldelivproddesc.FieldName = "proddesc"
        Me.grcoldelivproddesc.MinWidth = 15
        Me.grcoldelivproddesc.Name = "grcoldelivproddesc"
        Me.grcoldelivproddesc.OptionsColumn.AllowEdit = False
        Me.grcoldelivproddesc.Visible = True
        Me.grcoldelivproddesc.VisibleIndex = 5
        Me.grcoldelivproddesc.Width = 88
        '
        'grcoldelivgroupcode
        '
        Me.grcoldelivgroupcode.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcoldelivgroupcode.AppearanceCell.Options.UseFont = True
        Me.grcoldelivgroupcode.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcoldelivgroupcode.AppearanceHeader.Options.UseFont = True
        Me.grcoldelivgroupcode.Caption = "Group"
        Me.grcoldelivgroupcode.FieldName = "groupCode"
        Me.grcoldelivgroupcode.MinWidth = 15
        Me.grcoldelivgroupcode.Name = "grcoldelivgroupcode"
        Me.grcoldelivgroupcode.OptionsColumn.AllowEdit = False
        Me.grcoldelivgroupcode.Width = 56
        '
        'grcoldelivprodcd
        '
        Me.grcoldelivprodcd.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcoldelivprodcd.AppearanceCell.Options.UseFont = True
        Me.grcoldelivprodcd.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcoldelivprodcd.AppearanceHeader.Options.UseFont = True
        Me.grcoldelivprodcd.Caption = "Prodcd"
        Me.grcoldelivprodcd.FieldName = "prodcd"
        Me.grcoldelivprodcd.MinWidth = 15
        Me.grcoldelivprodcd.Name = "grcoldelivprodcd"
        Me.grcoldelivprodcd.Width = 56
        '
        'GridColumn5
        '
        Me.GridColumn5.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.GridColumn5.AppearanceCell.Options.UseFont = True
        Me.GridColumn5.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.GridColumn5.AppearanceHeader.Options.UseFont = True
        Me.GridColumn5.Caption = "GridColumn5"
        Me.GridColumn5.FieldName = "mode"
        Me.GridColumn5.MinWidth = 15
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Width = 56
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.GridColumn3.AppearanceCell.Options.UseFont = True
        Me.GridColumn3.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.GridColumn3.AppearanceHeader.Options.UseFont = True
        Me.GridColumn3.Caption = "ClientCode"
        Me.GridColumn3.FieldName = "Clientcode"
        Me.GridColumn3.MinWidth = 15
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowEdit = False
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 0
        '
        'tbpgTurnover
        '
        Me.tbpgTurnover.Controls.Add(Me.grconldturnoverbrokerage)
        Me.tbpgTurnover.Margin = New System.Windows.Forms.Padding(2)
        Me.tbpgTurnover.Name = "tbpgTurnover"
        Me.tbpgTurnover.Size = New System.Drawing.Size(608, 220)
        Me.tbpgTurnover.Text = "TURNOVER TAX"
        '
        'grconldturnoverbrokerage
        '
        Me.grconldturnoverbrokerage.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grconldturnoverbrokerage.Location = New System.Drawing.Point(3, 1)
        Me.grconldturnoverbrokerage.MainView = Me.grvwldturnoverbrokerage
        Me.grconldturnoverbrokerage.Margin = New System.Windows.Forms.Padding(2)
        Me.grconldturnoverbrokerage.Name = "grconldturnoverbrokerage"
        Me.grconldturnoverbrokerage.Size = New System.Drawing.Size(551, 214)
        Me.grconldturnoverbrokerage.TabIndex = 286
        Me.grconldturnoverbrokerage.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwldturnoverbrokerage})
        '
        'grvwldturnoverbrokerage
        '
        Me.grvwldturnoverbrokerage.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.grcolturnoverexchg, Me.grcolturnoverbooktype, Me.grcolturnoverchargecode, Me.grcolturnovervalidupto, Me.grcolturnoverproddesc, Me.grcolturnovergroupcode, Me.grcolturnoverprodcd, Me.GridColumn6, Me.GridColumn8})
        Me.grvwldturnoverbrokerage.DetailHeight = 272
        Me.grvwldturnoverbrokerage.GridControl = Me.grconldturnoverbrokerage
        Me.grvwldturnoverbrokerage.Name = "grvwldturnoverbrokerage"
        Me.grvwldturnoverbrokerage.OptionsBehavior.Editable = False
        Me.grvwldturnoverbrokerage.OptionsView.ShowGroupPanel = False
        '
        'grcolturnoverexchg
        '
        Me.grcolturnoverexchg.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcolturnoverexchg.AppearanceCell.Options.UseFont = True
        Me.grcolturnoverexchg.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcolturnoverexchg.AppearanceHeader.Options.UseFont = True
        Me.grcolturnoverexchg.Caption = "Excg"
        Me.grcolturnoverexchg.FieldName = "exchg"
        Me.grcolturnoverexchg.MinWidth = 15
        Me.grcolturnoverexchg.Name = "grcolturnoverexchg"
        Me.grcolturnoverexchg.OptionsColumn.AllowEdit = False
        Me.grcolturnoverexchg.Visible = True
        Me.grcolturnoverexchg.VisibleIndex = 1
        Me.grcolturnoverexchg.Width = 52
        '
        'grcolturnoverbooktype
        '
        Me.grcolturnoverbooktype.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcolturnoverbooktype.AppearanceCell.Options.UseFont = True
        Me.grcolturnoverbooktype.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcolturnoverbooktype.AppearanceHeader.Options.UseFont = True
        Me.grcolturnoverbooktype.Caption = "Booktype"
        Me.grcolturnoverbooktype.FieldName = "booktype"
        Me.grcolturnoverbooktype.MinWidth = 15
        Me.grcolturnoverbooktype.Name = "grcolturnoverbooktype"
        Me.grcolturnoverbooktype.OptionsColumn.AllowEdit = False
        Me.grcolturnoverbooktype.Visible = True
        Me.grcolturnoverbooktype.VisibleIndex = 2
        Me.grcolturnoverbooktype.Width = 83
        '
        'grcolturnoverchargecode
        '
        Me.grcolturnoverchargecode.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcolturnoverchargecode.AppearanceCell.Options.UseFont = True
        Me.grcolturnoverchargecode.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcolturnoverchargecode.AppearanceHeader.Options.UseFont = True
        Me.grcolturnoverchargecode.Caption = "Chargecode"
        Me.grcolturnoverchargecode.FieldName = "brokcode"
        Me.grcolturnoverchargecode.MinWidth = 15
        Me.grcolturnoverchargecode.Name = "grcolturnoverchargecode"
        Me.grcolturnoverchargecode.Visible = True
        Me.grcolturnoverchargecode.VisibleIndex = 3
        Me.grcolturnoverchargecode.Width = 83
        '
        'grcolturnovervalidupto
        '
        Me.grcolturnovervalidupto.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcolturnovervalidupto.AppearanceCell.Options.UseFont = True
        Me.grcolturnovervalidupto.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcolturnovervalidupto.AppearanceHeader.Options.UseFont = True
        Me.grcolturnovervalidupto.Caption = "Valid Upto"
        Me.grcolturnovervalidupto.FieldName = "validupto"
        Me.grcolturnovervalidupto.MinWidth = 15
        Me.grcolturnovervalidupto.Name = "grcolturnovervalidupto"
        Me.grcolturnovervalidupto.Visible = True
        Me.grcolturnovervalidupto.VisibleIndex = 4
        Me.grcolturnovervalidupto.Width = 83
        '
        'grcolturnoverproddesc
        '
        Me.grcolturnoverproddesc.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcolturnoverproddesc.AppearanceCell.Options.UseFont = True
        Me.grcolturnoverproddesc.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcolturnoverproddesc.AppearanceHeader.Options.UseFont = True
        Me.grcolturnoverproddesc.Caption = "Prod Desc"
        Me.grcolturnoverproddesc.FieldName = "proddesc"
        Me.grcolturnoverproddesc.MinWidth = 15
        Me.grcolturnoverproddesc.Name = "grcolturnoverproddesc"
        Me.grcolturnoverproddesc.OptionsColumn.AllowEdit = False
        Me.grcolturnoverproddesc.Visible = True
        Me.grcolturnoverproddesc.VisibleIndex = 5
        Me.grcolturnoverproddesc.Width = 88
        '
        'grcolturnovergroupcode
        '
        Me.grcolturnovergroupcode.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcolturnovergroupcode.AppearanceCell.Options.UseFont = True
        Me.grcolturnovergroupcode.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcolturnovergroupcode.AppearanceHeader.Options.UseFont = True
        Me.grcolturnovergroupcode.Caption = "Group"
        Me.grcolturnovergroupcode.FieldName = "groupCode"
        Me.grcolturnovergroupcode.MinWidth = 15
        Me.grcolturnovergroupcode.Name = "grcolturnovergroupcode"
        Me.grcolturnovergroupcode.Width = 56
        '
        'grcolturnoverprodcd
        '
        Me.grcolturnoverprodcd.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcolturnoverprodcd.AppearanceCell.Options.UseFont = True
        Me.grcolturnoverprodcd.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcolturnoverprodcd.AppearanceHeader.Options.UseFont = True
        Me.grcolturnoverprodcd.Caption = "Prodcd"
        Me.grcolturnoverprodcd.FieldName = "prodcd"
        Me.grcolturnoverprodcd.MinWidth = 15
        Me.grcolturnoverprodcd.Name = "grcolturnoverprodcd"
        Me.grcolturnoverprodcd.Width = 56
        '
        'GridColumn6
        '
        Me.GridColumn6.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.GridColumn6.AppearanceCell.Options.UseFont = True
        Me.GridColumn6.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.GridColumn6.AppearanceHeader.Options.UseFont = True
        Me.GridColumn6.Caption = "GridColumn6"
        Me.GridColumn6.FieldName = "mode"
        Me.GridColumn6.MinWidth = 15
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Width = 56
        '
        'GridColumn8
        '
        Me.GridColumn8.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.GridColumn8.AppearanceCell.Options.UseFont = True
        Me.GridColumn8.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.GridColumn8.AppearanceHeader.Options.UseFont = True
        Me.GridColumn8.Caption = "ClientCode"
        Me.GridColumn8.FieldName = "Clientcode"
        Me.GridColumn8.MinWidth = 15
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.OptionsColumn.AllowEdit = False
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 0
        '
        'tbpgCarry
        '
        Me.tbpgCarry.Controls.Add(Me.grconldcarryforwardbrokerage)
        Me.tbpgCarry.Margin = New System.Windows.Forms.Padding(2)
        Me.tbpgCarry.Name = "tbpgCarry"
        Me.tbpgCarry.Size = New System.Drawing.Size(608, 220)
        Me.tbpgCarry.Text = "CARRY FORWARD"
        '
        'grconldcarryforwardbrokerage
        '
        Me.grconldcarryforwardbrokerage.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grconldcarryforwardbrokerage.Location = New System.Drawing.Point(3, 1)
        Me.grconldcarryforwardbrokerage.MainView = Me.grvwldcarryforbrokerage
        Me.grconldcarryforwardbrokerage.Margin = New System.Windows.Forms.Padding(2)
        Me.grconldcarryforwardbrokerage.Name = "grconldcarryforwardbrokerage"
        Me.grconldcarryforwardbrokerage.Size = New System.Drawing.Size(551, 214)
        Me.grconldcarryforwardbrokerage.TabIndex = 29382
        Me.grconldcarryforwardbrokerage.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwldcarryforbrokerage})
        '
        'grvwldcarryforbrokerage
        '
        Me.grvwldcarryforbrokerage.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.grcolcarryforexchange, Me.grcolcarryforbooktype, Me.grcolcarryforbrokcode, Me.grcolcarryforvalidupto, Me.grcolcarryforproddesc, Me.grcolcarryforgrpcode, Me.GridColumn7, Me.GridColumn9})
        Me.grvwldcarryforbrokerage.DetailHeight = 272
        Me.grvwldcarryforbrokerage.GridControl = Me.grconldcarryforwardbrokerage
        Me.grvwldcarryforbrokerage.Name = "grvwldcarryforbrokerage"
        Me.grvwldcarryforbrokerage.OptionsBehavior.Editable = False
        Me.grvwldcarryforbrokerage.OptionsView.ShowGroupPanel = False
        '
        'grcolcarryforexchange
        '
        Me.grcolcarryforexchange.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcolcarryforexchange.AppearanceCell.Options.UseFont = True
        Me.grcolcarryforexchange.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcolcarryforexchange.AppearanceHeader.Options.UseFont = True
        Me.grcolcarryforexchange.Caption = "Excg"
        Me.grcolcarryforexchange.FieldName = "exchg"
        Me.grcolcarryforexchange.MinWidth = 15
        Me.grcolcarryforexchange.Name = "grcolcarryforexchange"
        Me.grcolcarryforexchange.OptionsColumn.AllowEdit = False
        Me.grcolcarryforexchange.Visible = True
        Me.grcolcarryforexchange.VisibleIndex = 1
        Me.grcolcarryforexchange.Width = 52
        '
        'grcolcarryforbooktype
        '
        Me.grcolcarryforbooktype.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcolcarryforbooktype.AppearanceCell.Options.UseFont = True
        Me.grcolcarryforbooktype.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcolcarryforbooktype.AppearanceHeader.Options.UseFont = True
        Me.grcolcarryforbooktype.Caption = "Booktype"
        Me.grcolcarryforbooktype.FieldName = "booktype"
        Me.grcolcarryforbooktype.MinWidth = 15
        Me.grcolcarryforbooktype.Name = "grcolcarryforbooktype"
        Me.grcolcarryforbooktype.OptionsColumn.AllowEdit = False
        Me.grcolcarryforbooktype.Visible = True
        Me.grcolcarryforbooktype.VisibleIndex = 2
        Me.grcolcarryforbooktype.Width = 83
        '
        'grcolcarryforbrokcode
        '
        Me.grcolcarryforbrokcode.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcolcarryforbrokcode.AppearanceCell.Options.UseFont = True
        Me.grcolcarryforbrokcode.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcolcarryforbrokcode.AppearanceHeader.Options.UseFont = True
        Me.grcolcarryforbrokcode.Caption = "Chargecode"
        Me.grcolcarryforbrokcode.FieldName = "brokcode"
        Me.grcolcarryforbrokcode.MinWidth = 15
        Me.grcolcarryforbrokcode.Name = "grcolcarryforbrokcode"
        Me.grcolcarryforbrokcode.Visible = True
        Me.grcolcarryforbrokcode.VisibleIndex = 3
        Me.grcolcarryforbrokcode.Width = 83
        '
        'grcolcarryforvalidupto
        '
        Me.grcolcarryforvalidupto.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcolcarryforvalidupto.AppearanceCell.Options.UseFont = True
        Me.grcolcarryforvalidupto.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcolcarryforvalidupto.AppearanceHeader.Options.UseFont = True
        Me.grcolcarryforvalidupto.Caption = "Valid Upto"
        Me.grcolcarryforvalidupto.FieldName = "validupto"
        Me.grcolcarryforvalidupto.MinWidth = 15
        Me.grcolcarryforvalidupto.Name = "grcolcarryforvalidupto"
        Me.grcolcarryforvalidupto.Visible = True
        Me.grcolcarryforvalidupto.VisibleIndex = 4
        Me.grcolcarryforvalidupto.Width = 83
        '
        'grcolcarryforproddesc
        '
        Me.grcolcarryforproddesc.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcolcarryforproddesc.AppearanceCell.Options.UseFont = True
        Me.grcolcarryforproddesc.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcolcarryforproddesc.AppearanceHeader.Options.UseFont = True
        Me.grcolcarryforproddesc.Caption = "Prod Desc"
        Me.grcolcarryforproddesc.DisplayFormat.FormatString = "vbShortDate"
        Me.grcolcarryforproddesc.FieldName = "proddesc"
        Me.grcolcarryforproddesc.GroupFormat.FormatString = "vbShortDate"
        Me.grcolcarryforproddesc.MinWidth = 15
        Me.grcolcarryforproddesc.Name = "grcolcarryforproddesc"
        Me.grcolcarryforproddesc.OptionsColumn.AllowEdit = False
        Me.grcolcarryforproddesc.Visible = True
        Me.grcolcarryforproddesc.VisibleIndex = 5
        Me.grcolcarryforproddesc.Width = 88
        '
        'grcolcarryforgrpcode
        '
        Me.grcolcarryforgrpcode.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcolcarryforgrpcode.AppearanceCell.Options.UseFont = True
        Me.grcolcarryforgrpcode.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.grcolcarryforgrpcode.AppearanceHeader.Options.UseFont = True
        Me.grcolcarryforgrpcode.Caption = "Group"
        Me.grcolcarryforgrpcode.FieldName = "groupCode"
        Me.grcolcarryforgrpcode.MinWidth = 15
        Me.grcolcarryforgrpcode.Name = "grcolcarryforgrpcode"
        Me.grcolcarryforgrpcode.Width = 56
        '
        'GridColumn7
        '
        Me.GridColumn7.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.GridColumn7.AppearanceCell.Options.UseFont = True
        Me.GridColumn7.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.GridColumn7.AppearanceHeader.Options.UseFont = True
        Me.GridColumn7.Caption = "GridColumn7"
        Me.GridColumn7.FieldName = "mode"
        Me.GridColumn7.MinWidth = 15
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Width = 56
        '
        'GridColumn9
        '
        Me.GridColumn9.AppearanceCell.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.GridColumn9.AppearanceCell.Options.UseFont = True
        Me.GridColumn9.AppearanceHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!)
        Me.GridColumn9.AppearanceHeader.Options.UseFont = True
        Me.GridColumn9.Caption = "ClientCode"
        Me.GridColumn9.FieldName = "Clientcode"
        Me.GridColumn9.MinWidth = 15
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.OptionsColumn.AllowEdit = False
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 0
        '
        'grpBasicDetails
        '
        Me.grpBasicDetails.Appearance.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpBasicDetails.Appearance.Options.UseFont = True
        Me.grpBasicDetails.AppearanceCaption.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Bold)
        Me.grpBasicDetails.AppearanceCaption.Options.UseFont = True
        Me.grpBasicDetails.Controls.Add(Me.PanelControl4)
        Me.grpBasicDetails.Controls.Add(Me.chkentireclient)
        Me.grpBasicDetails.Controls.Add(Me.PanelControl3)
        Me.grpBasicDetails.Controls.Add(Me.chkentirefamily)
        Me.grpBasicDetails.Controls.Add(Me.chkEntirebranch)
        Me.grpBasicDetails.Controls.Add(Me.PanelControl5)
        Me.grpBasicDetails.Controls.Add(Me.PanelControl1)
        Me.grpBasicDetails.Controls.Add(Me.rdgrpclienttype)
        Me.grpBasicDetails.Controls.Add(Me.cmdExit)
        Me.grpBasicDetails.Controls.Add(Me.cmdExcel)
        Me.grpBasicDetails.Controls.Add(Me.cmdSave)
        Me.grpBasicDetails.Controls.Add(Me.cmdRefresh)
        Me.grpBasicDetails.Controls.Add(Me.ccboFirmnumber)
        Me.grpBasicDetails.Controls.Add(Me.ctxtFirmnumber)
        Me.grpBasicDetails.Controls.Add(Me.lblFirmnumber)
        Me.grpBasicDetails.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpBasicDetails.Location = New System.Drawing.Point(0, 0)
        Me.grpBasicDetails.Margin = New System.Windows.Forms.Padding(2)
        Me.grpBasicDetails.Name = "grpBasicDetails"
        Me.grpBasicDetails.Size = New System.Drawing.Size(614, 161)
        Me.grpBasicDetails.TabIndex = 0
        Me.grpBasicDetails.Text = "Basic Details"
        '
        'PanelControl4
        '
        Me.PanelControl4.Controls.Add(Me.lblclientname)
        Me.PanelControl4.Controls.Add(Me.Rdgrprecselection)
        Me.PanelControl4.Controls.Add(Me.LabelControl4)
        Me.PanelControl4.Controls.Add(Me.ctxtldclientcode)
        Me.PanelControl4.Location = New System.Drawing.Point(194, 49)
        Me.PanelControl4.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(259, 58)
        Me.PanelControl4.TabIndex = 2
        '
        'lblclientname
        '
        Me.lblclientname.Location = New System.Drawing.Point(8, 23)
        Me.lblclientname.Margin = New System.Windows.Forms.Padding(2)
        Me.lblclientname.Name = "lblclientname"
        Me.lblclientname.Size = New System.Drawing.Size(0, 14)
        Me.lblclientname.StyleController = Me.stccLabelController
        Me.lblclientname.TabIndex = 1453
        '
        'Rdgrprecselection
        '
        Me.Rdgrprecselection.Location = New System.Drawing.Point(5, 3)
        Me.Rdgrprecselection.Margin = New System.Windows.Forms.Padding(2)
        Me.Rdgrprecselection.Name = "Rdgrprecselection"
        Me.Rdgrprecselection.Properties.Appearance.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rdgrprecselection.Properties.Appearance.Options.UseFont = True
        Me.Rdgrprecselection.Properties.Columns = 2
        Me.Rdgrprecselection.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, My.WinFinParamSetting.GlobalStackTrace.TranslateString(5186219)), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, My.WinFinParamSetting.GlobalStackTrace.TranslateString(5186234))})
        Me.Rdgrprecselection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Rdgrprecselection.Size = New System.Drawing.Size(104, 34)
        Me.Rdgrprecselection.StyleController = Me.stccTextController
        Me.Rdgrprecselection.TabIndex = 0
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.BackColor = System.Drawing.Color.White
        Me.stccTextController.Appearance.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseBackColor = True
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Location = New System.Drawing.Point(116, 5)
        Me.LabelControl4.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(58, 14)
        Me.LabelControl4.StyleController = Me.stccLabelController
        Me.LabelControl4.TabIndex = 1451
        Me.LabelControl4.Text = "ClientCode"
        '
        'ctxtldclientcode
        '
        Me.ctxtldclientcode.Enabled = False
        Me.ctxtldclientcode.Location = New System.Drawing.Point(182, 4)
        Me.ctxtldclientcode.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtldclientcode.Name = "ctxtldclientcode"
        Me.ctxtldclientcode.Properties.Appearance.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtldclientcode.Properties.Appearance.Options.UseFont = True
        Me.ctxtldclientcode.Properties.AutoHeight = False
        Me.ctxtldclientcode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtldclientcode.Properties.MaxLength = 15
        Me.ctxtldclientcode.Size = New System.Drawing.Size(73, 17)
        Me.ctxtldclientcode.StyleController = Me.stccTextController
        Me.ctxtldclientcode.TabIndex = 1
        '
        'chkentireclient
        '
        Me.chkentireclient.Location = New System.Drawing.Point(200, 111)
        Me.chkentireclient.Margin = New System.Windows.Forms.Padding(2)
        Me.chkentireclient.Name = "chkentireclient"
        Me.chkentireclient.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.chkentireclient.Properties.Appearance.Options.UseBackColor = True
        Me.chkentireclient.Properties.Caption = "Entire Client"
        Me.chkentireclient.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkentireclient.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkentireclient.Size = New System.Drawing.Size(86, 19)
        Me.chkentireclient.StyleController = Me.stccCheckController
        Me.chkentireclient.TabIndex = 7
        Me.chkentireclient.Tag = ""
        '
        'stccCheckController
        '
        Me.stccCheckController.Appearance.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccCheckController.Appearance.Options.UseFont = True
        Me.stccCheckController.Appearance.Options.UseForeColor = True
        Me.stccCheckController.AppearanceDisabled.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.AppearanceDisabled.Options.UseFont = True
        Me.stccCheckController.AppearanceDropDown.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.stccCheckController.AppearanceDropDown.Options.UseFont = True
        Me.stccCheckController.AppearanceDropDown.Options.UseForeColor = True
        Me.stccCheckController.AppearanceDropDownHeader.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.stccCheckController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccCheckController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stccCheckController.AppearanceFocused.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.AppearanceFocused.ForeColor = System.Drawing.Color.Blue
        Me.stccCheckController.AppearanceFocused.Options.UseFont = True
        Me.stccCheckController.AppearanceFocused.Options.UseForeColor = True
        Me.stccCheckController.AppearanceReadOnly.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccCheckController.AppearanceReadOnly.Options.UseFont = True
        Me.stccCheckController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.ccboclient)
        Me.PanelControl3.Controls.Add(Me.LabelControl3)
        Me.PanelControl3.Location = New System.Drawing.Point(194, 127)
        Me.PanelControl3.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(259, 26)
        Me.PanelControl3.TabIndex = 5
        '
        'ccboclient
        '
        Me.ccboclient.Location = New System.Drawing.Point(68, 5)
        Me.ccboclient.Margin = New System.Windows.Forms.Padding(2)
        Me.ccboclient.Name = "ccboclient"
        Me.ccboclient.Properties.Appearance.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ccboclient.Properties.Appearance.Options.UseFont = True
        Me.ccboclient.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ccboclient.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ccboclient.Size = New System.Drawing.Size(186, 20)
        Me.ccboclient.StyleController = Me.stccTextController
        Me.ccboclient.TabIndex = 8
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Location = New System.Drawing.Point(6, 6)
        Me.LabelControl3.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(58, 14)
        Me.LabelControl3.StyleController = Me.stccLabelController
        Me.LabelControl3.TabIndex = 307
        Me.LabelControl3.Text = "ClientCode"
        '
        'chkentirefamily
        '
        Me.chkentirefamily.Location = New System.Drawing.Point(16, 111)
        Me.chkentirefamily.Margin = New System.Windows.Forms.Padding(2)
        Me.chkentirefamily.Name = "chkentirefamily"
        Me.chkentirefamily.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.chkentirefamily.Properties.Appearance.Options.UseBackColor = True
        Me.chkentirefamily.Properties.Caption = "Entire Family"
        Me.chkentirefamily.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkentirefamily.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkentirefamily.Size = New System.Drawing.Size(92, 19)
        Me.chkentirefamily.StyleController = Me.stccCheckController
        Me.chkentirefamily.TabIndex = 5
        Me.chkentirefamily.Tag = ""
        '
        'chkEntirebranch
        '
        Me.chkEntirebranch.Location = New System.Drawing.Point(15, 65)
        Me.chkEntirebranch.Margin = New System.Windows.Forms.Padding(2)
        Me.chkEntirebranch.Name = "chkEntirebranch"
        Me.chkEntirebranch.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.chkEntirebranch.Properties.Appearance.Options.UseBackColor = True
        Me.chkEntirebranch.Properties.Caption = "Entire Branch"
        Me.chkEntirebranch.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkEntirebranch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkEntirebranch.Size = New System.Drawing.Size(91, 19)
        Me.chkEntirebranch.StyleController = Me.stccCheckController
        Me.chkEntirebranch.TabIndex = 3
        Me.chkEntirebranch.Tag = ""
        '
        'PanelControl5
        '
        Me.PanelControl5.Controls.Add(Me.ccbofamily)
        Me.PanelControl5.Controls.Add(Me.LabelControl2)
        Me.PanelControl5.Location = New System.Drawing.Point(6, 127)
        Me.PanelControl5.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelControl5.Name = "PanelControl5"
        Me.PanelControl5.Size = New System.Drawing.Size(184, 28)
        Me.PanelControl5.TabIndex = 6
        '
        'ccbofamily
        '
        Me.ccbofamily.Location = New System.Drawing.Point(71, 5)
        Me.ccbofamily.Margin = New System.Windows.Forms.Padding(2)
        Me.ccbofamily.Name = "ccbofamily"
        Me.ccbofamily.Properties.Appearance.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ccbofamily.Properties.Appearance.Options.UseFont = True
        Me.ccbofamily.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ccbofamily.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ccbofamily.Size = New System.Drawing.Size(109, 20)
        Me.ccbofamily.StyleController = Me.stccTextController
        Me.ccbofamily.TabIndex = 0
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Location = New System.Drawing.Point(5, 7)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(35, 14)
        Me.LabelControl2.StyleController = Me.stccLabelController
        Me.LabelControl2.TabIndex = 307
        Me.LabelControl2.Text = "Family"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.ccboBranch)
        Me.PanelControl1.Controls.Add(Me.LabelControl1)
        Me.PanelControl1.Location = New System.Drawing.Point(6, 80)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(184, 35)
        Me.PanelControl1.TabIndex = 4
        '
        'ccboBranch
        '
        Me.ccboBranch.Location = New System.Drawing.Point(72, 5)
        Me.ccboBranch.Margin = New System.Windows.Forms.Padding(2)
        Me.ccboBranch.Name = "ccboBranch"
        Me.ccboBranch.Properties.Appearance.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ccboBranch.Properties.Appearance.Options.UseFont = True
        Me.ccboBranch.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ccboBranch.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ccboBranch.Size = New System.Drawing.Size(108, 20)
        Me.ccboBranch.StyleController = Me.stccTextController
        Me.ccboBranch.TabIndex = 0
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(6, 6)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(36, 14)
        Me.LabelControl1.StyleController = Me.stccLabelController
        Me.LabelControl1.TabIndex = 306
        Me.LabelControl1.Text = "Branch"
        '
        'rdgrpclienttype
        '
        Me.rdgrpclienttype.Location = New System.Drawing.Point(7, 19)
        Me.rdgrpclienttype.Margin = New System.Windows.Forms.Padding(2)
        Me.rdgrpclienttype.Name = "rdgrpclienttype"
        Me.rdgrpclienttype.Properties.Appearance.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rdgrpclienttype.Properties.Appearance.Options.UseFont = True
        Me.rdgrpclienttype.Properties.Columns = 4
        Me.rdgrpclienttype.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, My.WinFinParamSetting.GlobalStackTrace.TranslateString(5186511)), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, My.WinFinParamSetting.GlobalStackTrace.TranslateString(5186530)), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, My.WinFinParamSetting.GlobalStackTrace.TranslateString(5186549)), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, My.WinFinParamSetting.GlobalStackTrace.TranslateString(5186564))})
        Me.rdgrpclienttype.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.rdgrpclienttype.Size = New System.Drawing.Size(442, 24)
        Me.rdgrpclienttype.StyleController = Me.stccTextController
        Me.rdgrpclienttype.TabIndex = 0
        '
        'cmdExit
        '
        Me.cmdExit.ImageOptions.Image = Global.WindowsApplication1.My.Resources.PRM_IMAGES.LD_EXIT
        Me.cmdExit.ImageOptions.ImageIndex = 4
        Me.cmdExit.Location = New System.Drawing.Point(559, 17)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(30, 31)
        Me.cmdExit.TabIndex = 13
        Me.cmdExit.ToolTip = "Exit"
        '
        'cmdExcel
        '
        Me.cmdExcel.ImageOptions.Image = Global.WindowsApplication1.My.Resources.PRM_IMAGES.LD_EXCEL
        Me.cmdExcel.ImageOptions.ImageIndex = 4
        Me.cmdExcel.Location = New System.Drawing.Point(525, 17)
        Me.cmdExcel.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(31, 31)
        Me.cmdExcel.TabIndex = 12
        Me.cmdExcel.ToolTip = "Exit"
        '
        'cmdSave
        '
        Me.cmdSave.ImageOptions.Image = Global.WindowsApplication1.My.Resources.PRM_IMAGES.LD_SAVE
        Me.cmdSave.ImageOptions.ImageIndex = 1
        Me.cmdSave.Location = New System.Drawing.Point(491, 19)
        Me.cmdSave.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(32, 29)
        Me.cmdSave.TabIndex = 11
        Me.cmdSave.ToolTip = "Save Data"
        '
        'cmdRefresh
        '
        Me.cmdRefresh.ImageOptions.Image = Global.WindowsApplication1.My.Resources.PRM_IMAGES.LD_REFRESH
        Me.cmdRefresh.ImageOptions.ImageIndex = 0
        Me.cmdRefresh.Location = New System.Drawing.Point(458, 19)
        Me.cmdRefresh.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(34, 29)
        Me.cmdRefresh.TabIndex = 10
        Me.cmdRefresh.ToolTip = "Refresh Form"
        '
        'ccboFirmnumber
        '
        Me.ccboFirmnumber.Location = New System.Drawing.Point(77, 46)
        Me.ccboFirmnumber.Margin = New System.Windows.Forms.Padding(2)
        Me.ccboFirmnumber.Name = "ccboFirmnumber"
        Me.ccboFirmnumber.Properties.Appearance.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ccboFirmnumber.Properties.Appearance.Options.UseFont = True
        Me.ccboFirmnumber.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ccboFirmnumber.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ccboFirmnumber.Size = New System.Drawing.Size(109, 20)
        Me.ccboFirmnumber.StyleController = Me.stccTextController
        Me.ccboFirmnumber.TabIndex = 1
        '
        'ctxtFirmnumber
        '
        Me.ctxtFirmnumber.Enabled = False
        Me.ctxtFirmnumber.Location = New System.Drawing.Point(78, 44)
        Me.ctxtFirmnumber.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtFirmnumber.Name = "ctxtFirmnumber"
        Me.ctxtFirmnumber.Properties.AutoHeight = False
        Me.ctxtFirmnumber.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtFirmnumber.Properties.MaxLength = 15
        Me.ctxtFirmnumber.Size = New System.Drawing.Size(99, 17)
        Me.ctxtFirmnumber.TabIndex = 1444
        Me.ctxtFirmnumber.TabStop = False
        '
        'lblFirmnumber
        '
        Me.lblFirmnumber.Appearance.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFirmnumber.Appearance.Options.UseFont = True
        Me.lblFirmnumber.Location = New System.Drawing.Point(8, 47)
        Me.lblFirmnumber.Margin = New System.Windows.Forms.Padding(2)
        Me.lblFirmnumber.Name = "lblFirmnumber"
        Me.lblFirmnumber.Size = New System.Drawing.Size(64, 14)
        Me.lblFirmnumber.StyleController = Me.stccLabelController
        Me.lblFirmnumber.TabIndex = 291
        Me.lblFirmnumber.Text = "FirmNumber"
        '
        'FrmCyteVoforInstclient
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(614, 428)
        Me.Controls.Add(Me.grpBasicDetails)
        Me.Controls.Add(Me.tbpageBrokerage)
        Me.Font = New System.Drawing.Font(My.WinFinParamSetting.GlobalStackTrace.TranslateString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject(My.WinFinParamSetting.GlobalStackTrace.TranslateString(1131262)), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = My.WinFinParamSetting.GlobalStackTrace.TranslateString(5186629)
        Me.Text = My.WinFinParamSetting.GlobalStackTrace.TranslateString(5186684)
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbpageBrokerage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpageBrokerage.ResumeLayout(False)
        Me.tbpgJobbing.ResumeLayout(False)
        CType(Me.grconldjobbingbrokerage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwldjobbingbrokerage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpgExtra.ResumeLayout(False)
        CType(Me.grconldextrabrokerage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwextrabrokerage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpgDelivery.ResumeLayout(False)
        CType(Me.grconlddeliverybrokerage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwlddeliverybrokerage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpgTurnover.ResumeLayout(False)
        CType(Me.grconldturnoverbrokerage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwldturnoverbrokerage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpgCarry.ResumeLayout(False)
        CType(Me.grconldcarryforwardbrokerage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwldcarryforbrokerage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpBasicDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBasicDetails.ResumeLayout(False)
        Me.grpBasicDetails.PerformLayout()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        Me.PanelControl4.PerformLayout()
        CType(Me.Rdgrprecselection.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtldclientcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkentireclient.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccCheckController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        Me.PanelControl3.PerformLayout()
        CType(Me.ccboclient.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkentirefamily.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkEntirebranch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl5.ResumeLayout(False)
        Me.PanelControl5.PerformLayout()
        CType(Me.ccbofamily.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.ccboBranch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rdgrpclienttype.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ccboFirmnumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtFirmnumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
