Partial Class frmQueryClient
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmQueryClient))
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.cmbDateCriteria = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.ddpDateTo = New DevExpress.XtraEditors.DateEdit()
        Me.ddpDateFrom = New DevExpress.XtraEditors.DateEdit()
        Me.lblFromClient = New DevExpress.XtraEditors.LabelControl()
        Me.lblToClient = New DevExpress.XtraEditors.LabelControl()
        Me.nchkEntireClient = New DevExpress.XtraEditors.CheckEdit()
        Me.leBranch = New DevExpress.XtraEditors.LookUpEdit()
        Me.nchkEntireBranch = New DevExpress.XtraEditors.CheckEdit()
        Me.cboStyleFormats = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.lblStyleFormat = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl()
        Me.LblLAstrefreshOn = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.SpneMinutes = New DevExpress.XtraEditors.SpinEdit()
        Me.ChkAutoRefresh = New DevExpress.XtraEditors.CheckEdit()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.cmdImportFieldList = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdPrint = New DevExpress.XtraEditors.SimpleButton()
        Me.imgQueryClient = New DevExpress.Utils.ImageCollection(Me.components)
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdExport = New DevExpress.XtraEditors.SimpleButton()
        Me.GroupControl6 = New DevExpress.XtraEditors.GroupControl()
        Me.leldfirmname = New DevExpress.XtraEditors.LookUpEdit()
        Me.GroupControl5 = New DevExpress.XtraEditors.GroupControl()
        Me.cboExport = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.ChkDetailSelection = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.TabControl = New DevExpress.XtraTab.XtraTabControl()
        Me.TabSelection = New DevExpress.XtraTab.XtraTabPage()
        Me.nchkSelectAll = New DevExpress.XtraEditors.CheckEdit()
        Me.grConSelect = New DevExpress.XtraGrid.GridControl()
        Me.grVwSelect = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.NSELECTION = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepCheckEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.CPROGRAMSELECTED = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCOLUMNNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCONDITION = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepComboBox = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.CFILTERVALUE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CDATATYPE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView12 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.TabAll = New DevExpress.XtraTab.XtraTabPage()
        Me.grConAllDetails = New DevExpress.XtraGrid.GridControl()
        Me.grvwAllDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.RepositoryItemCheckEdit4 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemComboBox4 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.GridView11 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.TabLDResult = New DevExpress.XtraTab.XtraTabPage()
        Me.grConLDDetails = New DevExpress.XtraGrid.GridControl()
        Me.grVwLDDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.GridView10 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView5 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.TabCDSLResult = New DevExpress.XtraTab.XtraTabPage()
        Me.grConCDSLDetails = New DevExpress.XtraGrid.GridControl()
        Me.grVwCDSLDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.RepositoryItemCheckEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemComboBox2 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.GridView9 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView4 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.TabNSDLResult = New DevExpress.XtraTab.XtraTabPage()
        Me.grConNSDLDetails = New DevExpress.XtraGrid.GridControl()
        Me.grVwNSDLDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.RepositoryItemCheckEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemComboBox3 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.GridView8 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.TabSpecificResult = New DevExpress.XtraTab.XtraTabPage()
        Me.grConSpecificDetails = New DevExpress.XtraGrid.GridControl()
        Me.grVwSpecificDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView6 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView7 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.TimerAutorefresh = New System.Windows.Forms.Timer(Me.components)
        Me.TimerBackGroundRefresh = New System.Windows.Forms.Timer(Me.components)
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbDateCriteria.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpDateTo.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpDateTo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpDateFrom.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpDateFrom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nchkEntireClient.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leBranch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nchkEntireBranch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboStyleFormats.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        CType(Me.SpneMinutes.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkAutoRefresh.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.imgQueryClient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl6.SuspendLayout()
        CType(Me.leldfirmname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl5.SuspendLayout()
        CType(Me.cboExport.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl4.SuspendLayout()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.ChkDetailSelection.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.TabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl.SuspendLayout()
        Me.TabSelection.SuspendLayout()
        CType(Me.nchkSelectAll.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepCheckEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepComboBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabAll.SuspendLayout()
        CType(Me.grConAllDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwAllDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabLDResult.SuspendLayout()
        CType(Me.grConLDDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwLDDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabCDSLResult.SuspendLayout()
        CType(Me.grConCDSLDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwCDSLDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabNSDLResult.SuspendLayout()
        CType(Me.grConNSDLDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwNSDLDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabSpecificResult.SuspendLayout()
        CType(Me.grConSpecificDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwSpecificDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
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
        'cmbDateCriteria
        '
        Me.cmbDateCriteria.Location = New System.Drawing.Point(13, 28)
        Me.cmbDateCriteria.Name = "cmbDateCriteria"
        Me.cmbDateCriteria.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbDateCriteria.Properties.Appearance.Options.UseFont = True
        Me.cmbDateCriteria.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbDateCriteria.Properties.Items.AddRange(New Object() {"On", "Between", "Before", "After"})
        Me.cmbDateCriteria.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cmbDateCriteria.Size = New System.Drawing.Size(75, 22)
        Me.cmbDateCriteria.TabIndex = 37
        '
        'ddpDateTo
        '
        Me.ddpDateTo.EditValue = Nothing
        Me.ddpDateTo.Location = New System.Drawing.Point(281, 28)
        Me.ddpDateTo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddpDateTo.Name = "ddpDateTo"
        Me.ddpDateTo.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.ddpDateTo.Properties.Appearance.Options.UseFont = True
        Me.ddpDateTo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpDateTo.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpDateTo.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpDateTo.Size = New System.Drawing.Size(102, 22)
        Me.ddpDateTo.TabIndex = 6
        '
        'ddpDateFrom
        '
        Me.ddpDateFrom.EditValue = Nothing
        Me.ddpDateFrom.Location = New System.Drawing.Point(141, 28)
        Me.ddpDateFrom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddpDateFrom.Name = "ddpDateFrom"
        Me.ddpDateFrom.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.ddpDateFrom.Properties.Appearance.Options.UseFont = True
        Me.ddpDateFrom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpDateFrom.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpDateFrom.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpDateFrom.Size = New System.Drawing.Size(102, 22)
        Me.ddpDateFrom.TabIndex = 5
        '
        'lblFromClient
        '
        Me.lblFromClient.Location = New System.Drawing.Point(95, 31)
        Me.lblFromClient.Name = "lblFromClient"
        Me.lblFromClient.Size = New System.Drawing.Size(38, 16)
        Me.lblFromClient.StyleController = Me.stccLabelController
        Me.lblFromClient.TabIndex = 1
        Me.lblFromClient.Text = "From"
        '
        'lblToClient
        '
        Me.lblToClient.Location = New System.Drawing.Point(250, 31)
        Me.lblToClient.Name = "lblToClient"
        Me.lblToClient.Size = New System.Drawing.Size(22, 16)
        Me.lblToClient.StyleController = Me.stccLabelController
        Me.lblToClient.TabIndex = 3
        Me.lblToClient.Text = "To"
        '
        'nchkEntireClient
        '
        Me.nchkEntireClient.EditValue = True
        Me.nchkEntireClient.Location = New System.Drawing.Point(74, 0)
        Me.nchkEntireClient.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.nchkEntireClient.Name = "nchkEntireClient"
        Me.nchkEntireClient.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.nchkEntireClient.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nchkEntireClient.Properties.Appearance.Options.UseBackColor = True
        Me.nchkEntireClient.Properties.Appearance.Options.UseFont = True
        Me.nchkEntireClient.Properties.Caption = ""
        Me.nchkEntireClient.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.nchkEntireClient.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.nchkEntireClient.Size = New System.Drawing.Size(20, 19)
        Me.nchkEntireClient.TabIndex = 0
        Me.nchkEntireClient.Tag = ""
        '
        'leBranch
        '
        Me.leBranch.EnterMoveNextControl = True
        Me.leBranch.Location = New System.Drawing.Point(13, 28)
        Me.leBranch.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leBranch.Name = "leBranch"
        Me.leBranch.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leBranch.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CNAME", "Branch", 50, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.leBranch.Properties.DisplayMember = "CNAME"
        Me.leBranch.Properties.NullText = ""
        Me.leBranch.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leBranch.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leBranch.Size = New System.Drawing.Size(107, 22)
        Me.leBranch.StyleController = Me.stccTextController
        Me.leBranch.TabIndex = 1
        '
        'nchkEntireBranch
        '
        Me.nchkEntireBranch.EditValue = True
        Me.nchkEntireBranch.Location = New System.Drawing.Point(101, 2)
        Me.nchkEntireBranch.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.nchkEntireBranch.Name = "nchkEntireBranch"
        Me.nchkEntireBranch.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.nchkEntireBranch.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nchkEntireBranch.Properties.Appearance.Options.UseBackColor = True
        Me.nchkEntireBranch.Properties.Appearance.Options.UseFont = True
        Me.nchkEntireBranch.Properties.Caption = ""
        Me.nchkEntireBranch.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.nchkEntireBranch.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.nchkEntireBranch.Size = New System.Drawing.Size(20, 19)
        Me.nchkEntireBranch.TabIndex = 0
        Me.nchkEntireBranch.Tag = ""
        '
        'cboStyleFormats
        '
        Me.cboStyleFormats.Location = New System.Drawing.Point(9, 28)
        Me.cboStyleFormats.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cboStyleFormats.Name = "cboStyleFormats"
        Me.cboStyleFormats.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboStyleFormats.Properties.DropDownRows = 10
        Me.cboStyleFormats.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboStyleFormats.Size = New System.Drawing.Size(96, 22)
        Me.cboStyleFormats.StyleController = Me.stccTextController
        Me.cboStyleFormats.TabIndex = 0
        '
        'lblStyleFormat
        '
        Me.lblStyleFormat.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lblStyleFormat.Appearance.Options.UseFont = True
        Me.lblStyleFormat.Location = New System.Drawing.Point(660, 2)
        Me.lblStyleFormat.Name = "lblStyleFormat"
        Me.lblStyleFormat.Size = New System.Drawing.Size(91, 16)
        Me.lblStyleFormat.TabIndex = 3
        Me.lblStyleFormat.Text = "Style Formats"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.PanelControl4)
        Me.PanelControl1.Controls.Add(Me.PanelControl3)
        Me.PanelControl1.Controls.Add(Me.GroupControl6)
        Me.PanelControl1.Controls.Add(Me.GroupControl5)
        Me.PanelControl1.Controls.Add(Me.GroupControl4)
        Me.PanelControl1.Controls.Add(Me.GroupControl3)
        Me.PanelControl1.Controls.Add(Me.GroupControl2)
        Me.PanelControl1.Controls.Add(Me.GroupControl1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1021, 133)
        Me.PanelControl1.TabIndex = 251
        '
        'PanelControl4
        '
        Me.PanelControl4.Controls.Add(Me.LblLAstrefreshOn)
        Me.PanelControl4.Controls.Add(Me.LabelControl1)
        Me.PanelControl4.Controls.Add(Me.SpneMinutes)
        Me.PanelControl4.Controls.Add(Me.ChkAutoRefresh)
        Me.PanelControl4.Location = New System.Drawing.Point(538, 69)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(234, 55)
        Me.PanelControl4.TabIndex = 273
        '
        'LblLAstrefreshOn
        '
        Me.LblLAstrefreshOn.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblLAstrefreshOn.Appearance.Options.UseFont = True
        Me.LblLAstrefreshOn.Location = New System.Drawing.Point(13, 32)
        Me.LblLAstrefreshOn.Name = "LblLAstrefreshOn"
        Me.LblLAstrefreshOn.Size = New System.Drawing.Size(52, 14)
        Me.LblLAstrefreshOn.StyleController = Me.stccLabelController
        Me.LblLAstrefreshOn.TabIndex = 3
        Me.LblLAstrefreshOn.Text = "Last Refresh On"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(176, 7)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(50, 16)
        Me.LabelControl1.StyleController = Me.stccLabelController
        Me.LabelControl1.TabIndex = 2
        Me.LabelControl1.Text = "(Minutes)"
        '
        'SpneMinutes
        '
        Me.SpneMinutes.EditValue = New Decimal(New Integer() {15, 0, 0, 0})
        Me.SpneMinutes.Location = New System.Drawing.Point(118, 4)
        Me.SpneMinutes.Name = "SpneMinutes"
        Me.SpneMinutes.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.SpneMinutes.Size = New System.Drawing.Size(50, 22)
        Me.SpneMinutes.StyleController = Me.stccLabelController
        Me.SpneMinutes.TabIndex = 1
        '
        'ChkAutoRefresh
        '
        Me.ChkAutoRefresh.Location = New System.Drawing.Point(10, 5)
        Me.ChkAutoRefresh.Name = "ChkAutoRefresh"
        Me.ChkAutoRefresh.Properties.Caption = "      Auto Refresh"
        Me.ChkAutoRefresh.Size = New System.Drawing.Size(105, 20)
        Me.ChkAutoRefresh.StyleController = Me.stccLabelController
        Me.ChkAutoRefresh.TabIndex = 0
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.cmdImportFieldList)
        Me.PanelControl3.Controls.Add(Me.cmdPrint)
        Me.PanelControl3.Controls.Add(Me.cmdExit)
        Me.PanelControl3.Controls.Add(Me.cmdRefresh)
        Me.PanelControl3.Controls.Add(Me.cmdExport)
        Me.PanelControl3.Location = New System.Drawing.Point(777, 8)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(233, 55)
        Me.PanelControl3.TabIndex = 272
        '
        'cmdImportFieldList
        '
        Me.cmdImportFieldList.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdImportFieldList.Appearance.Options.UseFont = True
        Me.cmdImportFieldList.ImageOptions.Image = CType(resources.GetObject("cmdImportFieldList.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdImportFieldList.Location = New System.Drawing.Point(56, 12)
        Me.cmdImportFieldList.Margin = New System.Windows.Forms.Padding(2)
        Me.cmdImportFieldList.Name = "cmdImportFieldList"
        Me.cmdImportFieldList.Size = New System.Drawing.Size(39, 31)
        Me.cmdImportFieldList.TabIndex = 265
        Me.cmdImportFieldList.ToolTip = "Import Field List"
        '
        'cmdPrint
        '
        Me.cmdPrint.ImageOptions.Image = CType(resources.GetObject("cmdPrint.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdPrint.ImageOptions.ImageIndex = 2
        Me.cmdPrint.ImageOptions.ImageList = Me.imgQueryClient
        Me.cmdPrint.Location = New System.Drawing.Point(143, 12)
        Me.cmdPrint.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(36, 30)
        Me.cmdPrint.TabIndex = 257
        Me.cmdPrint.ToolTip = "Print Preview"
        '
        'imgQueryClient
        '
        Me.imgQueryClient.ImageSize = New System.Drawing.Size(24, 24)
        Me.imgQueryClient.ImageStream = CType(resources.GetObject("imgQueryClient.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgQueryClient.Images.SetKeyName(0, "RefreshDocument_32x32.png")
        Me.imgQueryClient.Images.SetKeyName(1, "ExportToXLS_32x32.png")
        Me.imgQueryClient.Images.SetKeyName(2, "Print_32x32.png")
        Me.imgQueryClient.Images.SetKeyName(3, "Close2_32x32.png")
        '
        'cmdExit
        '
        Me.cmdExit.ImageOptions.Image = CType(resources.GetObject("cmdExit.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdExit.ImageOptions.ImageIndex = 3
        Me.cmdExit.ImageOptions.ImageList = Me.imgQueryClient
        Me.cmdExit.Location = New System.Drawing.Point(185, 12)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(36, 30)
        Me.cmdExit.TabIndex = 258
        Me.cmdExit.ToolTip = "Close"
        '
        'cmdRefresh
        '
        Me.cmdRefresh.ImageOptions.Image = CType(resources.GetObject("cmdRefresh.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdRefresh.ImageOptions.ImageIndex = 0
        Me.cmdRefresh.ImageOptions.ImageList = Me.imgQueryClient
        Me.cmdRefresh.Location = New System.Drawing.Point(14, 12)
        Me.cmdRefresh.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(36, 30)
        Me.cmdRefresh.TabIndex = 255
        Me.cmdRefresh.ToolTip = "ReFresh"
        '
        'cmdExport
        '
        Me.cmdExport.ImageOptions.Image = CType(resources.GetObject("cmdExport.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdExport.ImageOptions.ImageIndex = 1
        Me.cmdExport.ImageOptions.ImageList = Me.imgQueryClient
        Me.cmdExport.Location = New System.Drawing.Point(101, 12)
        Me.cmdExport.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdExport.Name = "cmdExport"
        Me.cmdExport.Size = New System.Drawing.Size(36, 30)
        Me.cmdExport.TabIndex = 261
        Me.cmdExport.ToolTip = "Export"
        '
        'GroupControl6
        '
        Me.GroupControl6.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GroupControl6.Appearance.Options.UseFont = True
        Me.GroupControl6.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GroupControl6.AppearanceCaption.Options.UseFont = True
        Me.GroupControl6.Controls.Add(Me.leldfirmname)
        Me.GroupControl6.Location = New System.Drawing.Point(9, 70)
        Me.GroupControl6.Name = "GroupControl6"
        Me.GroupControl6.Size = New System.Drawing.Size(352, 55)
        Me.GroupControl6.TabIndex = 271
        Me.GroupControl6.Text = "Select Any One Firm"
        '
        'leldfirmname
        '
        Me.leldfirmname.Location = New System.Drawing.Point(13, 27)
        Me.leldfirmname.Margin = New System.Windows.Forms.Padding(2)
        Me.leldfirmname.Name = "leldfirmname"
        Me.leldfirmname.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leldfirmname.Properties.NullText = ""
        Me.leldfirmname.Size = New System.Drawing.Size(331, 22)
        Me.leldfirmname.StyleController = Me.stccTextController
        Me.leldfirmname.TabIndex = 262
        '
        'GroupControl5
        '
        Me.GroupControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl5.Appearance.Options.UseFont = True
        Me.GroupControl5.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GroupControl5.AppearanceCaption.Options.UseFont = True
        Me.GroupControl5.Controls.Add(Me.cboExport)
        Me.GroupControl5.Location = New System.Drawing.Point(367, 69)
        Me.GroupControl5.Name = "GroupControl5"
        Me.GroupControl5.Size = New System.Drawing.Size(164, 55)
        Me.GroupControl5.TabIndex = 270
        Me.GroupControl5.Text = "Export"
        '
        'cboExport
        '
        Me.cboExport.Location = New System.Drawing.Point(11, 26)
        Me.cboExport.Name = "cboExport"
        Me.cboExport.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.cboExport.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboExport.Properties.DropDownRows = 10
        Me.cboExport.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboExport.Size = New System.Drawing.Size(146, 22)
        Me.cboExport.StyleController = Me.stccTextController
        Me.cboExport.TabIndex = 6
        '
        'GroupControl4
        '
        Me.GroupControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl4.Appearance.Options.UseFont = True
        Me.GroupControl4.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GroupControl4.AppearanceCaption.Options.UseFont = True
        Me.GroupControl4.Controls.Add(Me.cboStyleFormats)
        Me.GroupControl4.Location = New System.Drawing.Point(654, 8)
        Me.GroupControl4.Name = "GroupControl4"
        Me.GroupControl4.Size = New System.Drawing.Size(117, 55)
        Me.GroupControl4.TabIndex = 269
        Me.GroupControl4.Text = "Style Formats"
        '
        'GroupControl3
        '
        Me.GroupControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl3.Appearance.Options.UseFont = True
        Me.GroupControl3.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GroupControl3.AppearanceCaption.Options.UseFont = True
        Me.GroupControl3.Controls.Add(Me.ChkDetailSelection)
        Me.GroupControl3.Location = New System.Drawing.Point(538, 8)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(107, 55)
        Me.GroupControl3.TabIndex = 268
        Me.GroupControl3.Text = "Detail Selection"
        '
        'ChkDetailSelection
        '
        Me.ChkDetailSelection.EditValue = "All"
        Me.ChkDetailSelection.Location = New System.Drawing.Point(12, 28)
        Me.ChkDetailSelection.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ChkDetailSelection.Name = "ChkDetailSelection"
        Me.ChkDetailSelection.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ChkDetailSelection.Properties.SelectAllItemVisible = False
        Me.ChkDetailSelection.Size = New System.Drawing.Size(86, 22)
        Me.ChkDetailSelection.StyleController = Me.stccTextController
        Me.ChkDetailSelection.TabIndex = 3
        '
        'GroupControl2
        '
        Me.GroupControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl2.Appearance.Options.UseFont = True
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.GroupControl2.Controls.Add(Me.ddpDateTo)
        Me.GroupControl2.Controls.Add(Me.cmbDateCriteria)
        Me.GroupControl2.Controls.Add(Me.lblToClient)
        Me.GroupControl2.Controls.Add(Me.ddpDateFrom)
        Me.GroupControl2.Controls.Add(Me.nchkEntireClient)
        Me.GroupControl2.Controls.Add(Me.lblFromClient)
        Me.GroupControl2.Location = New System.Drawing.Point(141, 8)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(390, 55)
        Me.GroupControl2.TabIndex = 267
        Me.GroupControl2.Text = "Date Range"
        '
        'GroupControl1
        '
        Me.GroupControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.Appearance.Options.UseFont = True
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.leBranch)
        Me.GroupControl1.Controls.Add(Me.nchkEntireBranch)
        Me.GroupControl1.Location = New System.Drawing.Point(9, 8)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(127, 55)
        Me.GroupControl1.TabIndex = 266
        Me.GroupControl1.Text = "Branch"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.TabControl)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl2.Location = New System.Drawing.Point(0, 133)
        Me.PanelControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(1021, 391)
        Me.PanelControl2.TabIndex = 252
        '
        'TabControl
        '
        Me.TabControl.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl.Appearance.Options.UseFont = True
        Me.TabControl.AppearancePage.Header.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl.AppearancePage.Header.Options.UseFont = True
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl.Location = New System.Drawing.Point(2, 2)
        Me.TabControl.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedTabPage = Me.TabSelection
        Me.TabControl.Size = New System.Drawing.Size(1017, 387)
        Me.TabControl.TabIndex = 250
        Me.TabControl.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.TabSelection, Me.TabAll, Me.TabLDResult, Me.TabCDSLResult, Me.TabNSDLResult, Me.TabSpecificResult})
        '
        'TabSelection
        '
        Me.TabSelection.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabSelection.Appearance.Header.Options.UseFont = True
        Me.TabSelection.Controls.Add(Me.nchkSelectAll)
        Me.TabSelection.Controls.Add(Me.grConSelect)
        Me.TabSelection.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabSelection.Name = "TabSelection"
        Me.TabSelection.Size = New System.Drawing.Size(1011, 358)
        Me.TabSelection.Text = "Selection"
        '
        'nchkSelectAll
        '
        Me.nchkSelectAll.Location = New System.Drawing.Point(17, 4)
        Me.nchkSelectAll.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.nchkSelectAll.Name = "nchkSelectAll"
        Me.nchkSelectAll.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 6.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nchkSelectAll.Properties.Appearance.Options.UseFont = True
        Me.nchkSelectAll.Properties.Caption = "Select All"
        Me.nchkSelectAll.Size = New System.Drawing.Size(75, 19)
        Me.nchkSelectAll.TabIndex = 259
        '
        'grConSelect
        '
        Me.grConSelect.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConSelect.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConSelect.Location = New System.Drawing.Point(0, 0)
        Me.grConSelect.MainView = Me.grVwSelect
        Me.grConSelect.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConSelect.Name = "grConSelect"
        Me.grConSelect.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepCheckEdit, Me.RepComboBox})
        Me.grConSelect.Size = New System.Drawing.Size(1011, 358)
        Me.grConSelect.TabIndex = 250
        Me.grConSelect.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwSelect, Me.GridView12})
        '
        'grVwSelect
        '
        Me.grVwSelect.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.NSELECTION, Me.CPROGRAMSELECTED, Me.CCOLUMNNAME, Me.CCONDITION, Me.CFILTERVALUE, Me.CDATATYPE})
        Me.grVwSelect.GridControl = Me.grConSelect
        Me.grVwSelect.Name = "grVwSelect"
        Me.grVwSelect.OptionsMenu.EnableColumnMenu = False
        Me.grVwSelect.OptionsView.ShowAutoFilterRow = True
        Me.grVwSelect.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grVwSelect.OptionsView.ShowGroupPanel = False
        '
        'NSELECTION
        '
        Me.NSELECTION.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NSELECTION.AppearanceCell.Options.UseFont = True
        Me.NSELECTION.AppearanceHeader.Options.UseTextOptions = True
        Me.NSELECTION.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.NSELECTION.Caption = "Selection"
        Me.NSELECTION.ColumnEdit = Me.RepCheckEdit
        Me.NSELECTION.FieldName = "NSELECTION"
        Me.NSELECTION.Name = "NSELECTION"
        Me.NSELECTION.OptionsColumn.AllowSize = False
        Me.NSELECTION.Visible = True
        Me.NSELECTION.VisibleIndex = 0
        Me.NSELECTION.Width = 99
        '
        'RepCheckEdit
        '
        Me.RepCheckEdit.AutoHeight = False
        Me.RepCheckEdit.Caption = "Check"
        Me.RepCheckEdit.Name = "RepCheckEdit"
        Me.RepCheckEdit.ValueChecked = CType(1, Decimal)
        Me.RepCheckEdit.ValueGrayed = CType(0, Decimal)
        Me.RepCheckEdit.ValueUnchecked = CType(0, Decimal)
        '
        'CPROGRAMSELECTED
        '
        Me.CPROGRAMSELECTED.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CPROGRAMSELECTED.AppearanceCell.Options.UseFont = True
        Me.CPROGRAMSELECTED.AppearanceHeader.Options.UseTextOptions = True
        Me.CPROGRAMSELECTED.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CPROGRAMSELECTED.Caption = "Table Name"
        Me.CPROGRAMSELECTED.FieldName = "CPROGRAMSELECTED"
        Me.CPROGRAMSELECTED.Name = "CPROGRAMSELECTED"
        Me.CPROGRAMSELECTED.OptionsColumn.AllowEdit = False
        Me.CPROGRAMSELECTED.Visible = True
        Me.CPROGRAMSELECTED.VisibleIndex = 1
        Me.CPROGRAMSELECTED.Width = 120
        '
        'CCOLUMNNAME
        '
        Me.CCOLUMNNAME.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCOLUMNNAME.AppearanceCell.Options.UseFont = True
        Me.CCOLUMNNAME.AppearanceHeader.Options.UseTextOptions = True
        Me.CCOLUMNNAME.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCOLUMNNAME.Caption = "Column"
        Me.CCOLUMNNAME.FieldName = "CCOLUMNNAME"
        Me.CCOLUMNNAME.Name = "CCOLUMNNAME"
        Me.CCOLUMNNAME.OptionsColumn.AllowEdit = False
        Me.CCOLUMNNAME.OptionsColumn.AllowSize = False
        Me.CCOLUMNNAME.Visible = True
        Me.CCOLUMNNAME.VisibleIndex = 2
        Me.CCOLUMNNAME.Width = 333
        '
        'CCONDITION
        '
        Me.CCONDITION.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCONDITION.AppearanceCell.Options.UseFont = True
        Me.CCONDITION.AppearanceCell.Options.UseTextOptions = True
        Me.CCONDITION.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCONDITION.AppearanceHeader.Options.UseTextOptions = True
        Me.CCONDITION.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCONDITION.Caption = "Condition"
        Me.CCONDITION.ColumnEdit = Me.RepComboBox
        Me.CCONDITION.FieldName = "CCONDITION"
        Me.CCONDITION.Name = "CCONDITION"
        Me.CCONDITION.OptionsColumn.AllowSize = False
        Me.CCONDITION.Visible = True
        Me.CCONDITION.VisibleIndex = 3
        Me.CCONDITION.Width = 87
        '
        'RepComboBox
        '
        Me.RepComboBox.AutoHeight = False
        Me.RepComboBox.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepComboBox.Items.AddRange(New Object() {"Less Than", "Less Than Equal To", "Greater Than", "Greater Than Equal To", "Equal To", "Not Equal To", "Between"})
        Me.RepComboBox.Name = "RepComboBox"
        Me.RepComboBox.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'CFILTERVALUE
        '
        Me.CFILTERVALUE.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CFILTERVALUE.AppearanceCell.Options.UseFont = True
        Me.CFILTERVALUE.AppearanceHeader.Options.UseTextOptions = True
        Me.CFILTERVALUE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CFILTERVALUE.Caption = "Filter Value"
        Me.CFILTERVALUE.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.CFILTERVALUE.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.CFILTERVALUE.FieldName = "CFILTERVALUE"
        Me.CFILTERVALUE.Name = "CFILTERVALUE"
        Me.CFILTERVALUE.OptionsColumn.AllowSize = False
        Me.CFILTERVALUE.Visible = True
        Me.CFILTERVALUE.VisibleIndex = 4
        Me.CFILTERVALUE.Width = 258
        '
        'CDATATYPE
        '
        Me.CDATATYPE.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CDATATYPE.AppearanceCell.Options.UseFont = True
        Me.CDATATYPE.Caption = "CDATATYPE"
        Me.CDATATYPE.FieldName = "CDATATYPE"
        Me.CDATATYPE.Name = "CDATATYPE"
        '
        'GridView12
        '
        Me.GridView12.GridControl = Me.grConSelect
        Me.GridView12.Name = "GridView12"
        '
        'TabAll
        '
        Me.TabAll.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabAll.Appearance.Header.Options.UseFont = True
        Me.TabAll.Controls.Add(Me.grConAllDetails)
        Me.TabAll.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabAll.Name = "TabAll"
        Me.TabAll.Size = New System.Drawing.Size(1011, 358)
        Me.TabAll.Text = "All"
        '
        'grConAllDetails
        '
        Me.grConAllDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConAllDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConAllDetails.Location = New System.Drawing.Point(0, 0)
        Me.grConAllDetails.MainView = Me.grvwAllDetails
        Me.grConAllDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConAllDetails.Name = "grConAllDetails"
        Me.grConAllDetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit4, Me.RepositoryItemComboBox4})
        Me.grConAllDetails.Size = New System.Drawing.Size(1011, 358)
        Me.grConAllDetails.TabIndex = 244
        Me.grConAllDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwAllDetails, Me.GridView11})
        '
        'grvwAllDetails
        '
        Me.grvwAllDetails.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grvwAllDetails.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grvwAllDetails.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.grvwAllDetails.ColumnPanelRowHeight = 50
        Me.grvwAllDetails.GridControl = Me.grConAllDetails
        Me.grvwAllDetails.Name = "grvwAllDetails"
        Me.grvwAllDetails.OptionsMenu.EnableColumnMenu = False
        Me.grvwAllDetails.OptionsSelection.MultiSelect = True
        Me.grvwAllDetails.OptionsView.ColumnAutoWidth = False
        Me.grvwAllDetails.OptionsView.ShowAutoFilterRow = True
        Me.grvwAllDetails.OptionsView.ShowFooter = True
        Me.grvwAllDetails.OptionsView.ShowGroupPanel = False
        '
        'RepositoryItemCheckEdit4
        '
        Me.RepositoryItemCheckEdit4.AutoHeight = False
        Me.RepositoryItemCheckEdit4.Caption = "Check"
        Me.RepositoryItemCheckEdit4.Name = "RepositoryItemCheckEdit4"
        Me.RepositoryItemCheckEdit4.ValueChecked = CType(1, Decimal)
        Me.RepositoryItemCheckEdit4.ValueGrayed = CType(0, Decimal)
        Me.RepositoryItemCheckEdit4.ValueUnchecked = CType(0, Decimal)
        '
        'RepositoryItemComboBox4
        '
        Me.RepositoryItemComboBox4.AutoHeight = False
        Me.RepositoryItemComboBox4.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox4.Items.AddRange(New Object() {"Less Than", "Less Than Equal To", "Greater Than", "Greater Than Equal To", "Equal To", "Not Equal To", "Between"})
        Me.RepositoryItemComboBox4.Name = "RepositoryItemComboBox4"
        Me.RepositoryItemComboBox4.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'GridView11
        '
        Me.GridView11.GridControl = Me.grConAllDetails
        Me.GridView11.Name = "GridView11"
        '
        'TabLDResult
        '
        Me.TabLDResult.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabLDResult.Appearance.Header.Options.UseFont = True
        Me.TabLDResult.Controls.Add(Me.grConLDDetails)
        Me.TabLDResult.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabLDResult.Name = "TabLDResult"
        Me.TabLDResult.Size = New System.Drawing.Size(1011, 358)
        Me.TabLDResult.Text = "Ledger Details"
        '
        'grConLDDetails
        '
        Me.grConLDDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConLDDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConLDDetails.Location = New System.Drawing.Point(0, 0)
        Me.grConLDDetails.MainView = Me.grVwLDDetails
        Me.grConLDDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConLDDetails.Name = "grConLDDetails"
        Me.grConLDDetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1, Me.RepositoryItemComboBox1})
        Me.grConLDDetails.Size = New System.Drawing.Size(1011, 358)
        Me.grConLDDetails.TabIndex = 243
        Me.grConLDDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwLDDetails, Me.GridView10, Me.GridView5})
        '
        'grVwLDDetails
        '
        Me.grVwLDDetails.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grVwLDDetails.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grVwLDDetails.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.grVwLDDetails.ColumnPanelRowHeight = 50
        Me.grVwLDDetails.GridControl = Me.grConLDDetails
        Me.grVwLDDetails.Name = "grVwLDDetails"
        Me.grVwLDDetails.OptionsMenu.EnableColumnMenu = False
        Me.grVwLDDetails.OptionsSelection.MultiSelect = True
        Me.grVwLDDetails.OptionsView.ColumnAutoWidth = False
        Me.grVwLDDetails.OptionsView.ShowAutoFilterRow = True
        Me.grVwLDDetails.OptionsView.ShowFooter = True
        Me.grVwLDDetails.OptionsView.ShowGroupPanel = False
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Caption = "Check"
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        Me.RepositoryItemCheckEdit1.ValueChecked = CType(1, Decimal)
        Me.RepositoryItemCheckEdit1.ValueGrayed = CType(0, Decimal)
        Me.RepositoryItemCheckEdit1.ValueUnchecked = CType(0, Decimal)
        '
        'RepositoryItemComboBox1
        '
        Me.RepositoryItemComboBox1.AutoHeight = False
        Me.RepositoryItemComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox1.Items.AddRange(New Object() {"Less Than", "Less Than Equal To", "Greater Than", "Greater Than Equal To", "Equal To", "Not Equal To", "Between"})
        Me.RepositoryItemComboBox1.Name = "RepositoryItemComboBox1"
        Me.RepositoryItemComboBox1.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'GridView10
        '
        Me.GridView10.GridControl = Me.grConLDDetails
        Me.GridView10.Name = "GridView10"
        '
        'GridView5
        '
        Me.GridView5.GridControl = Me.grConLDDetails
        Me.GridView5.Name = "GridView5"
        '
        'TabCDSLResult
        '
        Me.TabCDSLResult.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabCDSLResult.Appearance.Header.Options.UseFont = True
        Me.TabCDSLResult.Controls.Add(Me.grConCDSLDetails)
        Me.TabCDSLResult.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabCDSLResult.Name = "TabCDSLResult"
        Me.TabCDSLResult.Size = New System.Drawing.Size(1011, 358)
        Me.TabCDSLResult.Text = "CDSL Details"
        '
        'grConCDSLDetails
        '
        Me.grConCDSLDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConCDSLDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConCDSLDetails.Location = New System.Drawing.Point(0, 0)
        Me.grConCDSLDetails.MainView = Me.grVwCDSLDetails
        Me.grConCDSLDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConCDSLDetails.Name = "grConCDSLDetails"
        Me.grConCDSLDetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit2, Me.RepositoryItemComboBox2})
        Me.grConCDSLDetails.Size = New System.Drawing.Size(1011, 358)
        Me.grConCDSLDetails.TabIndex = 244
        Me.grConCDSLDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwCDSLDetails, Me.GridView9, Me.GridView4})
        '
        'grVwCDSLDetails
        '
        Me.grVwCDSLDetails.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grVwCDSLDetails.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grVwCDSLDetails.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.grVwCDSLDetails.ColumnPanelRowHeight = 50
        Me.grVwCDSLDetails.GridControl = Me.grConCDSLDetails
        Me.grVwCDSLDetails.Name = "grVwCDSLDetails"
        Me.grVwCDSLDetails.OptionsMenu.EnableColumnMenu = False
        Me.grVwCDSLDetails.OptionsSelection.MultiSelect = True
        Me.grVwCDSLDetails.OptionsView.ColumnAutoWidth = False
        Me.grVwCDSLDetails.OptionsView.ShowAutoFilterRow = True
        Me.grVwCDSLDetails.OptionsView.ShowFooter = True
        Me.grVwCDSLDetails.OptionsView.ShowGroupPanel = False
        '
        'RepositoryItemCheckEdit2
        '
        Me.RepositoryItemCheckEdit2.AutoHeight = False
        Me.RepositoryItemCheckEdit2.Caption = "Check"
        Me.RepositoryItemCheckEdit2.Name = "RepositoryItemCheckEdit2"
        Me.RepositoryItemCheckEdit2.ValueChecked = CType(1, Decimal)
        Me.RepositoryItemCheckEdit2.ValueGrayed = CType(0, Decimal)
        Me.RepositoryItemCheckEdit2.ValueUnchecked = CType(0, Decimal)
        '
        'RepositoryItemComboBox2
        '
        Me.RepositoryItemComboBox2.AutoHeight = False
        Me.RepositoryItemComboBox2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox2.Items.AddRange(New Object() {"Less Than", "Less Than Equal To", "Greater Than", "Greater Than Equal To", "Equal To", "Not Equal To", "Between"})
        Me.RepositoryItemComboBox2.Name = "RepositoryItemComboBox2"
        Me.RepositoryItemComboBox2.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'GridView9
        '
        Me.GridView9.GridControl = Me.grConCDSLDetails
        Me.GridView9.Name = "GridView9"
        '
        'GridView4
        '
        Me.GridView4.GridControl = Me.grConCDSLDetails
        Me.GridView4.Name = "GridView4"
        '
        'TabNSDLResult
        '
        Me.TabNSDLResult.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabNSDLResult.Appearance.Header.Options.UseFont = True
        Me.TabNSDLResult.Controls.Add(Me.grConNSDLDetails)
        Me.TabNSDLResult.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabNSDLResult.Name = "TabNSDLResult"
        Me.TabNSDLResult.Size = New System.Drawing.Size(1011, 358)
        Me.TabNSDLResult.Text = "NSDL Details"
        '
        'grConNSDLDetails
        '
        Me.grConNSDLDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConNSDLDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConNSDLDetails.Location = New System.Drawing.Point(0, 0)
        Me.grConNSDLDetails.MainView = Me.grVwNSDLDetails
        Me.grConNSDLDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConNSDLDetails.Name = "grConNSDLDetails"
        Me.grConNSDLDetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit3, Me.RepositoryItemComboBox3})
        Me.grConNSDLDetails.Size = New System.Drawing.Size(1011, 358)
        Me.grConNSDLDetails.TabIndex = 245
        Me.grConNSDLDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwNSDLDetails, Me.GridView8, Me.GridView3})
        '
        'grVwNSDLDetails
        '
        Me.grVwNSDLDetails.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grVwNSDLDetails.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grVwNSDLDetails.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.grVwNSDLDetails.ColumnPanelRowHeight = 50
        Me.grVwNSDLDetails.GridControl = Me.grConNSDLDetails
        Me.grVwNSDLDetails.Name = "grVwNSDLDetails"
        Me.grVwNSDLDetails.OptionsMenu.EnableColumnMenu = False
        Me.grVwNSDLDetails.OptionsSelection.MultiSelect = True
        Me.grVwNSDLDetails.OptionsView.ColumnAutoWidth = False
        Me.grVwNSDLDetails.OptionsView.ShowAutoFilterRow = True
        Me.grVwNSDLDetails.OptionsView.ShowFooter = True
        Me.grVwNSDLDetails.OptionsView.ShowGroupPanel = False
        '
        'RepositoryItemCheckEdit3
        '
        Me.RepositoryItemCheckEdit3.AutoHeight = False
        Me.RepositoryItemCheckEdit3.Caption = "Check"
        Me.RepositoryItemCheckEdit3.Name = "RepositoryItemCheckEdit3"
        Me.RepositoryItemCheckEdit3.ValueChecked = CType(1, Decimal)
        Me.RepositoryItemCheckEdit3.ValueGrayed = CType(0, Decimal)
        Me.RepositoryItemCheckEdit3.ValueUnchecked = CType(0, Decimal)
        '
        'RepositoryItemComboBox3
        '
        Me.RepositoryItemComboBox3.AutoHeight = False
        Me.RepositoryItemComboBox3.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox3.Items.AddRange(New Object() {"Less Than", "Less Than Equal To", "Greater Than", "Greater Than Equal To", "Equal To", "Not Equal To", "Between"})
        Me.RepositoryItemComboBox3.Name = "RepositoryItemComboBox3"
        Me.RepositoryItemComboBox3.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'GridView8
        '
        Me.GridView8.GridControl = Me.grConNSDLDetails
        Me.GridView8.Name = "GridView8"
        '
        'GridView3
        '
        Me.GridView3.GridControl = Me.grConNSDLDetails
        Me.GridView3.Name = "GridView3"
        '
        'TabSpecificResult
        '
        Me.TabSpecificResult.Controls.Add(Me.grConSpecificDetails)
        Me.TabSpecificResult.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TabSpecificResult.Name = "TabSpecificResult"
        Me.TabSpecificResult.Size = New System.Drawing.Size(1011, 358)
        Me.TabSpecificResult.Text = "Specific Details"
        '
        'grConSpecificDetails
        '
        Me.grConSpecificDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConSpecificDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConSpecificDetails.Location = New System.Drawing.Point(0, 0)
        Me.grConSpecificDetails.MainView = Me.grVwSpecificDetails
        Me.grConSpecificDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConSpecificDetails.Name = "grConSpecificDetails"
        Me.grConSpecificDetails.Size = New System.Drawing.Size(1011, 358)
        Me.grConSpecificDetails.TabIndex = 0
        Me.grConSpecificDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwSpecificDetails, Me.GridView2})
        '
        'grVwSpecificDetails
        '
        Me.grVwSpecificDetails.Appearance.ColumnFilterButton.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grVwSpecificDetails.Appearance.ColumnFilterButton.Options.UseFont = True
        Me.grVwSpecificDetails.ColumnPanelRowHeight = 50
        Me.grVwSpecificDetails.GridControl = Me.grConSpecificDetails
        Me.grVwSpecificDetails.Name = "grVwSpecificDetails"
        Me.grVwSpecificDetails.OptionsMenu.EnableColumnMenu = False
        Me.grVwSpecificDetails.OptionsSelection.MultiSelect = True
        Me.grVwSpecificDetails.OptionsView.ColumnAutoWidth = False
        Me.grVwSpecificDetails.OptionsView.ShowAutoFilterRow = True
        Me.grVwSpecificDetails.OptionsView.ShowFooter = True
        Me.grVwSpecificDetails.OptionsView.ShowGroupPanel = False
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.grConSpecificDetails
        Me.GridView2.Name = "GridView2"
        '
        'GridView6
        '
        Me.GridView6.Name = "GridView6"
        '
        'GridView7
        '
        Me.GridView7.Name = "GridView7"
        '
        'GridView1
        '
        Me.GridView1.Name = "GridView1"
        '
        'frmQueryClient
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1021, 524)
        Me.Controls.Add(Me.PanelControl2)
        Me.Controls.Add(Me.PanelControl1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "frmQueryClient"
        Me.Text = "Query & Client Summary"
        Me.TopMost = True
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbDateCriteria.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpDateTo.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpDateTo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpDateFrom.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpDateFrom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nchkEntireClient.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leBranch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nchkEntireBranch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboStyleFormats.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        Me.PanelControl4.PerformLayout()
        CType(Me.SpneMinutes.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkAutoRefresh.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        CType(Me.imgQueryClient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl6.ResumeLayout(False)
        CType(Me.leldfirmname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl5.ResumeLayout(False)
        CType(Me.cboExport.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl4.ResumeLayout(False)
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        CType(Me.ChkDetailSelection.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.TabControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl.ResumeLayout(False)
        Me.TabSelection.ResumeLayout(False)
        CType(Me.nchkSelectAll.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepCheckEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepComboBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabAll.ResumeLayout(False)
        CType(Me.grConAllDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwAllDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabLDResult.ResumeLayout(False)
        CType(Me.grConLDDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwLDDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabCDSLResult.ResumeLayout(False)
        CType(Me.grConCDSLDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwCDSLDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabNSDLResult.ResumeLayout(False)
        CType(Me.grConNSDLDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwNSDLDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabSpecificResult.ResumeLayout(False)
        CType(Me.grConSpecificDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwSpecificDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
