Partial Class frmJVFileExport
    Inherits DevExpress.XtraEditors.XtraForm

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

  Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents tabFileStatus As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents GrConReject As DevExpress.XtraGrid.GridControl
    Friend WithEvents GrVwReject As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GrConJVFileimp As DevExpress.XtraGrid.GridControl
    Friend WithEvents GrVwJVFileimp As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents tabClientDet As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents chkSelectAL As System.Windows.Forms.CheckBox
    Friend WithEvents chkselectall As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents TabControl As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents leJVSeries As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridLookUpEdit1View As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents cmbNarrCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Private WithEvents dStartdate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ctxtNaration1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtNaration2 As DevExpress.XtraEditors.TextEdit
    Private WithEvents dEnddate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ctxtNaration3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents btnExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents label6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtNaration4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leFirm As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents btnSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnExcel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnExport As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leServiceState As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ctxtMarginCheqDet As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtODINDetails As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtStampDuty As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtValuePac As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtProxyStampDuty As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAccountOpenDet As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents lePaymentSeries As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents GridView4 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lblPaymentSeries As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmbJVexporttype As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lblJVexporttype As DevExpress.XtraEditors.LabelControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmJVFileExport))
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tabFileStatus = New DevExpress.XtraTab.XtraTabPage()
        Me.GrConReject = New DevExpress.XtraGrid.GridControl()
        Me.GrVwReject = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GrConJVFileimp = New DevExpress.XtraGrid.GridControl()
        Me.GrVwJVFileimp = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.tabClientDet = New DevExpress.XtraTab.XtraTabPage()
        Me.chkSelectAL = New System.Windows.Forms.CheckBox()
        Me.chkselectall = New DevExpress.XtraEditors.CheckEdit()
        Me.TabControl = New DevExpress.XtraTab.XtraTabControl()
        Me.leJVSeries = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridLookUpEdit1View = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.cmbNarrCode = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.dStartdate = New DevExpress.XtraEditors.DateEdit()
        Me.ctxtNaration1 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtNaration2 = New DevExpress.XtraEditors.TextEdit()
        Me.dEnddate = New DevExpress.XtraEditors.DateEdit()
        Me.ctxtNaration3 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.btnRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.btnExit = New DevExpress.XtraEditors.SimpleButton()
        Me.label6 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtNaration4 = New DevExpress.XtraEditors.TextEdit()
        Me.leFirm = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.btnSave = New DevExpress.XtraEditors.SimpleButton()
        Me.btnExcel = New DevExpress.XtraEditors.SimpleButton()
        Me.btnExport = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.leServiceState = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtMarginCheqDet = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtODINDetails = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtStampDuty = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtValuePac = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtProxyStampDuty = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAccountOpenDet = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.lePaymentSeries = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.GridView4 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lblPaymentSeries = New DevExpress.XtraEditors.LabelControl()
        Me.cmbJVexporttype = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.lblJVexporttype = New DevExpress.XtraEditors.LabelControl()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabFileStatus.SuspendLayout()
        CType(Me.GrConReject, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrVwReject, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrConJVFileimp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrVwJVFileimp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabClientDet.SuspendLayout()
        CType(Me.chkselectall.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl.SuspendLayout()
        CType(Me.leJVSeries.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridLookUpEdit1View, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbNarrCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dStartdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dStartdate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNaration1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNaration2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dEnddate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dEnddate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNaration3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNaration4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leFirm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leServiceState.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtMarginCheqDet.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtODINDetails.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtStampDuty.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtValuePac.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtProxyStampDuty.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAccountOpenDet.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.lePaymentSeries.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbJVexporttype.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("", 9.0!)
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("", 7.8!)
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("", 7.8!)
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("", 7.8!)
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("", 7.8!)
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("", 7.8!)
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("", 7.8!)
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'GridView1
        '
        Me.GridView1.Name = ""
        '
        'tabFileStatus
        '
        Me.tabFileStatus.Appearance.Header.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabFileStatus.Appearance.Header.Options.UseFont = True
        Me.tabFileStatus.Controls.Add(Me.GrConReject)
        Me.tabFileStatus.Name = ""
        Me.tabFileStatus.Size = New System.Drawing.Size(1303, 285)
        Me.tabFileStatus.Text = ""
        '
        'GrConReject
        '
        Me.GrConReject.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrConReject.Location = New System.Drawing.Point(0, 0)
        Me.GrConReject.MainView = Me.GrVwReject
        Me.GrConReject.Name = ""
        Me.GrConReject.Size = New System.Drawing.Size(1303, 285)
        Me.GrConReject.TabIndex = 1
        Me.GrConReject.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GrVwReject})
        '
        'GrVwReject
        '
        Me.GrVwReject.Appearance.ViewCaption.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrVwReject.Appearance.ViewCaption.Options.UseFont = True
        Me.GrVwReject.ColumnPanelRowHeight = 40
        Me.GrVwReject.GridControl = Me.GrConReject
        Me.GrVwReject.Name = ""
        Me.GrVwReject.OptionsCustomization.AllowSort = False
        Me.GrVwReject.OptionsView.AutoCalcPreviewLineCount = True
        Me.GrVwReject.OptionsView.ShowAutoFilterRow = True
        Me.GrVwReject.OptionsView.ShowFooter = True
        Me.GrVwReject.OptionsView.ShowGroupPanel = False
        Me.GrVwReject.OptionsView.ShowPreviewRowLines = DevExpress.Utils.DefaultBoolean.[True]
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.GrConJVFileimp
        Me.GridView2.Name = ""
        '
        'GrConJVFileimp
        '
        Me.GrConJVFileimp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrConJVFileimp.Location = New System.Drawing.Point(0, 0)
        Me.GrConJVFileimp.MainView = Me.GrVwJVFileimp
        Me.GrConJVFileimp.Name = ""
        Me.GrConJVFileimp.Size = New System.Drawing.Size(1303, 285)
        Me.GrConJVFileimp.TabIndex = 19
        Me.GrConJVFileimp.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GrVwJVFileimp, Me.GridView3, Me.GridView2})
        '
        'GrVwJVFileimp
        '
        Me.GrVwJVFileimp.Appearance.ViewCaption.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrVwJVFileimp.Appearance.ViewCaption.Options.UseFont = True
        Me.GrVwJVFileimp.ColumnPanelRowHeight = 40
        Me.GrVwJVFileimp.GridControl = Me.GrConJVFileimp
        Me.GrVwJVFileimp.Name = ""
        Me.GrVwJVFileimp.OptionsCustomization.AllowSort = False
        Me.GrVwJVFileimp.OptionsView.AutoCalcPreviewLineCount = True
        Me.GrVwJVFileimp.OptionsView.ShowAutoFilterRow = True
        Me.GrVwJVFileimp.OptionsView.ShowFooter = True
        Me.GrVwJVFileimp.OptionsView.ShowGroupedColumns = True
        Me.GrVwJVFileimp.OptionsView.ShowGroupPanel = False
        Me.GrVwJVFileimp.OptionsView.ShowPreviewRowLines = DevExpress.Utils.DefaultBoolean.[True]
        '
        'GridView3
        '
        Me.GridView3.GridControl = Me.GrConJVFileimp
        Me.GridView3.Name = ""
        '
        'tabClientDet
        '
        Me.tabClientDet.Appearance.Header.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabClientDet.Appearance.Header.Options.UseFont = True
        Me.tabClientDet.Controls.Add(Me.chkSelectAL)
        Me.tabClientDet.Controls.Add(Me.chkselectall)
        Me.tabClientDet.Controls.Add(Me.GrConJVFileimp)
        Me.tabClientDet.Name = ""
        Me.tabClientDet.Size = New System.Drawing.Size(1303, 285)
        Me.tabClientDet.Text = ""
        '
        'chkSelectAL
        '
        Me.chkSelectAL.AutoSize = True
        Me.chkSelectAL.Font = New System.Drawing.Font("", 8.25!)
        Me.chkSelectAL.Location = New System.Drawing.Point(1225, 11)
        Me.chkSelectAL.Name = ""
        Me.chkSelectAL.Size = New System.Drawing.Size(79, 19)
        Me.chkSelectAL.TabIndex = 21
        Me.chkSelectAL.Text = ""
        Me.chkSelectAL.UseVisualStyleBackColor = True
        '
        'chkselectall
        '
        Me.chkselectall.Location = New System.Drawing.Point(1350, 3)
        Me.chkselectall.Name = ""
        Me.chkselectall.Properties.Appearance.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkselectall.Properties.Appearance.Options.UseFont = True
        Me.chkselectall.Properties.Caption = ""
        Me.chkselectall.Size = New System.Drawing.Size(97, 19)
        Me.chkselectall.TabIndex = 20
        '
        'TabControl
        '
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TabControl.Location = New System.Drawing.Point(0, 199)
        Me.TabControl.Name = ""
        Me.TabControl.SelectedTabPage = Me.tabFileStatus
        Me.TabControl.Size = New System.Drawing.Size(1309, 315)
        Me.TabControl.TabIndex = 23
        Me.TabControl.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tabClientDet, Me.tabFileStatus})
        '
        'leJVSeries
        '
        Me.leJVSeries.Location = New System.Drawing.Point(501, 59)
        Me.leJVSeries.Name = ""
        Me.leJVSeries.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leJVSeries.Properties.NullText = ""
        Me.leJVSeries.Properties.PopupView = Me.GridLookUpEdit1View
        Me.leJVSeries.Size = New System.Drawing.Size(176, 20)
        Me.leJVSeries.StyleController = Me.stccTextController
        Me.leJVSeries.TabIndex = 2
        '
        'GridLookUpEdit1View
        '
        Me.GridLookUpEdit1View.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridLookUpEdit1View.Name = ""
        Me.GridLookUpEdit1View.OptionsFind.AlwaysVisible = True
        Me.GridLookUpEdit1View.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridLookUpEdit1View.OptionsView.ShowAutoFilterRow = True
        Me.GridLookUpEdit1View.OptionsView.ShowGroupPanel = False
        '
        'cmbNarrCode
        '
        Me.cmbNarrCode.Location = New System.Drawing.Point(801, 59)
        Me.cmbNarrCode.Name = ""
        Me.cmbNarrCode.Properties.ReadOnly = True
        Me.cmbNarrCode.Size = New System.Drawing.Size(129, 20)
        Me.cmbNarrCode.StyleController = Me.stccTextController
        Me.cmbNarrCode.TabIndex = 8
        Me.cmbNarrCode.ToolTip = ""
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(404, 113)
        Me.LabelControl1.Name = ""
        Me.LabelControl1.Size = New System.Drawing.Size(63, 16)
        Me.LabelControl1.StyleController = Me.stccLabelController
        Me.LabelControl1.TabIndex = 4
        Me.LabelControl1.Text = ""
        '
        'dStartdate
        '
        Me.dStartdate.AllowDrop = True
        Me.dStartdate.EditValue = New Date(2019, 4, 2, 0, 0, 0, 0)
        Me.dStartdate.Location = New System.Drawing.Point(501, 111)
        Me.dStartdate.Name = ""
        Me.dStartdate.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.dStartdate.Properties.AutoHeight = False
        Me.dStartdate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dStartdate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dStartdate.Properties.DisplayFormat.FormatString = ""
        Me.dStartdate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dStartdate.Properties.Mask.EditMask = ""
        Me.dStartdate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dStartdate.Properties.NullDate = New Date(2017, 11, 30, 19, 50, 4, 358)
        Me.dStartdate.Size = New System.Drawing.Size(176, 23)
        Me.dStartdate.StyleController = Me.stccTextController
        Me.dStartdate.TabIndex = 4
        '
        'ctxtNaration1
        '
        Me.ctxtNaration1.Location = New System.Drawing.Point(801, 85)
        Me.ctxtNaration1.Name = ""
        Me.ctxtNaration1.Properties.ReadOnly = True
        Me.ctxtNaration1.Size = New System.Drawing.Size(364, 20)
        Me.ctxtNaration1.StyleController = Me.stccTextController
        Me.ctxtNaration1.TabIndex = 14
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(404, 139)
        Me.LabelControl2.Name = ""
        Me.LabelControl2.Size = New System.Drawing.Size(56, 16)
        Me.LabelControl2.StyleController = Me.stccLabelController
        Me.LabelControl2.TabIndex = 5
        Me.LabelControl2.Text = ""
        '
        'ctxtNaration2
        '
        Me.ctxtNaration2.Location = New System.Drawing.Point(801, 111)
        Me.ctxtNaration2.Name = ""
        Me.ctxtNaration2.Properties.ReadOnly = True
        Me.ctxtNaration2.Size = New System.Drawing.Size(364, 20)
        Me.ctxtNaration2.StyleController = Me.stccTextController
        Me.ctxtNaration2.TabIndex = 15
        '
        'dEnddate
        '
        Me.dEnddate.AllowDrop = True
        Me.dEnddate.EditValue = New Date(2019, 4, 2, 0, 0, 0, 0)
        Me.dEnddate.Location = New System.Drawing.Point(501, 140)
        Me.dEnddate.Name = ""
        Me.dEnddate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dEnddate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dEnddate.Properties.DisplayFormat.FormatString = ""
        Me.dEnddate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dEnddate.Properties.EditFormat.FormatString = ""
        Me.dEnddate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dEnddate.Properties.Mask.EditMask = ""
        Me.dEnddate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dEnddate.Properties.NullDate = New Date(2017, 11, 30, 19, 49, 46, 978)
        Me.dEnddate.Size = New System.Drawing.Size(176, 20)
        Me.dEnddate.StyleController = Me.stccTextController
        Me.dEnddate.TabIndex = 5
        '
        'ctxtNaration3
        '
        Me.ctxtNaration3.Location = New System.Drawing.Point(801, 137)
        Me.ctxtNaration3.Name = ""
        Me.ctxtNaration3.Properties.ReadOnly = True
        Me.ctxtNaration3.Size = New System.Drawing.Size(364, 20)
        Me.ctxtNaration3.StyleController = Me.stccTextController
        Me.ctxtNaration3.TabIndex = 16
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(696, 93)
        Me.LabelControl5.Name = ""
        Me.LabelControl5.Size = New System.Drawing.Size(58, 16)
        Me.LabelControl5.StyleController = Me.stccLabelController
        Me.LabelControl5.TabIndex = 12
        Me.LabelControl5.Text = ""
        '
        'btnRefresh
        '
        Me.btnRefresh.ImageOptions.Image = My.Resources.LD_REFRESH
        Me.btnRefresh.Location = New System.Drawing.Point(945, 33)
        Me.btnRefresh.Name = ""
        Me.btnRefresh.Size = New System.Drawing.Size(38, 30)
        Me.btnRefresh.StyleController = Me.stccLabelController
        Me.btnRefresh.TabIndex = 9
        Me.btnRefresh.ToolTip = ""
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(404, 61)
        Me.LabelControl4.Name = ""
        Me.LabelControl4.Size = New System.Drawing.Size(57, 16)
        Me.LabelControl4.StyleController = Me.stccLabelController
        Me.LabelControl4.TabIndex = 10
        Me.LabelControl4.Text = ""
        '
        'btnExit
        '
        Me.btnExit.ImageOptions.Image = My.Resources.LD_EXIT
        Me.btnExit.Location = New System.Drawing.Point(1130, 34)
        Me.btnExit.Name = ""
        Me.btnExit.Size = New System.Drawing.Size(34, 29)
        Me.btnExit.StyleController = Me.stccLabelController
        Me.btnExit.TabIndex = 13
        Me.btnExit.ToolTip = ""
        '
        'label6
        '
        Me.label6.Location = New System.Drawing.Point(696, 63)
        Me.label6.Name = ""
        Me.label6.Size = New System.Drawing.Size(92, 16)
        Me.label6.StyleController = Me.stccLabelController
        Me.label6.TabIndex = 14
        Me.label6.Text = ""
        '
        'ctxtNaration4
        '
        Me.ctxtNaration4.Location = New System.Drawing.Point(801, 163)
        Me.ctxtNaration4.Name = ""
        Me.ctxtNaration4.Properties.ReadOnly = True
        Me.ctxtNaration4.Size = New System.Drawing.Size(364, 20)
        Me.ctxtNaration4.StyleController = Me.stccTextController
        Me.ctxtNaration4.TabIndex = 17
        '
        'leFirm
        '
        Me.leFirm.Location = New System.Drawing.Point(501, 33)
        Me.leFirm.Name = ""
        Me.leFirm.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leFirm.Properties.NullText = ""
        Me.leFirm.Size = New System.Drawing.Size(176, 20)
        Me.leFirm.StyleController = Me.stccTextController
        Me.leFirm.TabIndex = 1
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(404, 35)
        Me.LabelControl7.Name = ""
        Me.LabelControl7.Size = New System.Drawing.Size(27, 16)
        Me.LabelControl7.StyleController = Me.stccLabelController
        Me.LabelControl7.TabIndex = 20
        Me.LabelControl7.Text = ""
        '
        'btnSave
        '
        Me.btnSave.ImageOptions.Image = My.Resources.save_32x32
        Me.btnSave.Location = New System.Drawing.Point(1039, 34)
        Me.btnSave.Name = ""
        Me.btnSave.Size = New System.Drawing.Size(47, 29)
        Me.btnSave.StyleController = Me.stccLabelController
        Me.btnSave.TabIndex = 11
        Me.btnSave.Text = ""
        Me.btnSave.ToolTip = ""
        '
        'btnExcel
        '
        Me.btnExcel.ImageOptions.Image = My.Resources.LD_EXCEL
        Me.btnExcel.Location = New System.Drawing.Point(1092, 34)
        Me.btnExcel.Name = ""
        Me.btnExcel.Size = New System.Drawing.Size(34, 28)
        Me.btnExcel.StyleController = Me.stccLabelController
        Me.btnExcel.TabIndex = 12
        Me.btnExcel.Text = ""
        Me.btnExcel.ToolTip = ""
        '
        'btnExport
        '
        Me.btnExport.ImageOptions.Image = CType(resources.GetObject(""), System.Drawing.Image)
        Me.btnExport.Location = New System.Drawing.Point(989, 33)
        Me.btnExport.Name = ""
        Me.btnExport.Size = New System.Drawing.Size(44, 30)
        Me.btnExport.StyleController = Me.stccLabelController
        Me.btnExport.TabIndex = 10
        Me.btnExport.ToolTip = ""
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(404, 87)
        Me.LabelControl6.Name = ""
        Me.LabelControl6.Size = New System.Drawing.Size(79, 16)
        Me.LabelControl6.StyleController = Me.stccLabelController
        Me.LabelControl6.TabIndex = 24
        Me.LabelControl6.Text = ""
        '
        'leServiceState
        '
        Me.leServiceState.Location = New System.Drawing.Point(501, 85)
        Me.leServiceState.Name = ""
        Me.leServiceState.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leServiceState.Properties.NullText = ""
        Me.leServiceState.Size = New System.Drawing.Size(176, 20)
        Me.leServiceState.StyleController = Me.stccTextController
        Me.leServiceState.TabIndex = 3
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(38, 35)
        Me.LabelControl8.Name = ""
        Me.LabelControl8.Size = New System.Drawing.Size(139, 16)
        Me.LabelControl8.StyleController = Me.stccLabelController
        Me.LabelControl8.TabIndex = 25
        Me.LabelControl8.Text = ""
        '
        'LabelControl9
        '
        Me.LabelControl9.Location = New System.Drawing.Point(38, 61)
        Me.LabelControl9.Name = ""
        Me.LabelControl9.Size = New System.Drawing.Size(83, 16)
        Me.LabelControl9.StyleController = Me.stccLabelController
        Me.LabelControl9.TabIndex = 26
        Me.LabelControl9.Text = ""
        '
        'LabelControl10
        '
        Me.LabelControl10.Location = New System.Drawing.Point(38, 87)
        Me.LabelControl10.Name = ""
        Me.LabelControl10.Size = New System.Drawing.Size(71, 16)
        Me.LabelControl10.StyleController = Me.stccLabelController
        Me.LabelControl10.TabIndex = 27
        Me.LabelControl10.Text = ""
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(38, 113)
        Me.LabelControl11.Name = ""
        Me.LabelControl11.Size = New System.Drawing.Size(59, 16)
        Me.LabelControl11.StyleController = Me.stccLabelController
        Me.LabelControl11.TabIndex = 28
        Me.LabelControl11.Text = ""
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(38, 139)
        Me.LabelControl12.Name = ""
        Me.LabelControl12.Size = New System.Drawing.Size(108, 16)
        Me.LabelControl12.StyleController = Me.stccLabelController
        Me.LabelControl12.TabIndex = 29
        Me.LabelControl12.Text = ""
        '
        'ctxtMarginCheqDet
        '
        Me.ctxtMarginCheqDet.Location = New System.Drawing.Point(241, 33)
        Me.ctxtMarginCheqDet.Name = ""
        Me.ctxtMarginCheqDet.Properties.ReadOnly = True
        Me.ctxtMarginCheqDet.Size = New System.Drawing.Size(130, 20)
        Me.ctxtMarginCheqDet.StyleController = Me.stccTextController
        Me.ctxtMarginCheqDet.TabIndex = 30
        '
        'ctxtODINDetails
        '
        Me.ctxtODINDetails.Location = New System.Drawing.Point(241, 59)
        Me.ctxtODINDetails.Name = ""
        Me.ctxtODINDetails.Properties.ReadOnly = True
        Me.ctxtODINDetails.Size = New System.Drawing.Size(130, 20)
        Me.ctxtODINDetails.StyleController = Me.stccTextController
        Me.ctxtODINDetails.TabIndex = 31
        '
        'ctxtStampDuty
        '
        Me.ctxtStampDuty.Location = New System.Drawing.Point(241, 85)
        Me.ctxtStampDuty.Name = ""
        Me.ctxtStampDuty.Properties.ReadOnly = True
        Me.ctxtStampDuty.Size = New System.Drawing.Size(130, 20)
        Me.ctxtStampDuty.StyleController = Me.stccTextController
        Me.ctxtStampDuty.TabIndex = 32
        '
        'ctxtValuePac
        '
        Me.ctxtValuePac.Location = New System.Drawing.Point(241, 111)
        Me.ctxtValuePac.Name = ""
        Me.ctxtValuePac.Properties.ReadOnly = True
        Me.ctxtValuePac.Size = New System.Drawing.Size(130, 20)
        Me.ctxtValuePac.StyleController = Me.stccTextController
        Me.ctxtValuePac.TabIndex = 33
        '
        'ctxtProxyStampDuty
        '
        Me.ctxtProxyStampDuty.Location = New System.Drawing.Point(241, 137)
        Me.ctxtProxyStampDuty.Name = ""
        Me.ctxtProxyStampDuty.Properties.ReadOnly = True
        Me.ctxtProxyStampDuty.Size = New System.Drawing.Size(130, 20)
        Me.ctxtProxyStampDuty.StyleController = Me.stccTextController
        Me.ctxtProxyStampDuty.TabIndex = 34
        '
        'ctxtAccountOpenDet
        '
        Me.ctxtAccountOpenDet.Location = New System.Drawing.Point(241, 163)
        Me.ctxtAccountOpenDet.Name = ""
        Me.ctxtAccountOpenDet.Properties.ReadOnly = True
        Me.ctxtAccountOpenDet.Size = New System.Drawing.Size(130, 20)
        Me.ctxtAccountOpenDet.StyleController = Me.stccTextController
        Me.ctxtAccountOpenDet.TabIndex = 35
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(38, 165)
        Me.LabelControl13.Name = ""
        Me.LabelControl13.Size = New System.Drawing.Size(200, 16)
        Me.LabelControl13.StyleController = Me.stccLabelController
        Me.LabelControl13.TabIndex = 36
        Me.LabelControl13.Text = ""
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.lePaymentSeries)
        Me.GroupControl1.Controls.Add(Me.lblPaymentSeries)
        Me.GroupControl1.Controls.Add(Me.cmbJVexporttype)
        Me.GroupControl1.Controls.Add(Me.lblJVexporttype)
        Me.GroupControl1.Controls.Add(Me.LabelControl13)
        Me.GroupControl1.Controls.Add(Me.ctxtAccountOpenDet)
        Me.GroupControl1.Controls.Add(Me.ctxtProxyStampDuty)
        Me.GroupControl1.Controls.Add(Me.ctxtValuePac)
        Me.GroupControl1.Controls.Add(Me.ctxtStampDuty)
        Me.GroupControl1.Controls.Add(Me.ctxtODINDetails)
        Me.GroupControl1.Controls.Add(Me.ctxtMarginCheqDet)
        Me.GroupControl1.Controls.Add(Me.LabelControl12)
        Me.GroupControl1.Controls.Add(Me.LabelControl11)
        Me.GroupControl1.Controls.Add(Me.LabelControl10)
        Me.GroupControl1.Controls.Add(Me.LabelControl9)
        Me.GroupControl1.Controls.Add(Me.LabelControl8)
        Me.GroupControl1.Controls.Add(Me.leServiceState)
        Me.GroupControl1.Controls.Add(Me.LabelControl6)
        Me.GroupControl1.Controls.Add(Me.btnExport)
        Me.GroupControl1.Controls.Add(Me.btnExcel)
        Me.GroupControl1.Controls.Add(Me.btnSave)
        Me.GroupControl1.Controls.Add(Me.LabelControl7)
        Me.GroupControl1.Controls.Add(Me.leFirm)
        Me.GroupControl1.Controls.Add(Me.ctxtNaration4)
        Me.GroupControl1.Controls.Add(Me.label6)
        Me.GroupControl1.Controls.Add(Me.btnExit)
        Me.GroupControl1.Controls.Add(Me.LabelControl4)
        Me.GroupControl1.Controls.Add(Me.btnRefresh)
        Me.GroupControl1.Controls.Add(Me.LabelControl5)
        Me.GroupControl1.Controls.Add(Me.ctxtNaration3)
        Me.GroupControl1.Controls.Add(Me.dEnddate)
        Me.GroupControl1.Controls.Add(Me.ctxtNaration2)
        Me.GroupControl1.Controls.Add(Me.LabelControl2)
        Me.GroupControl1.Controls.Add(Me.ctxtNaration1)
        Me.GroupControl1.Controls.Add(Me.dStartdate)
        Me.GroupControl1.Controls.Add(Me.LabelControl1)
        Me.GroupControl1.Controls.Add(Me.cmbNarrCode)
        Me.GroupControl1.Controls.Add(Me.leJVSeries)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = ""
        Me.GroupControl1.Size = New System.Drawing.Size(1309, 199)
        Me.GroupControl1.TabIndex = 18
        '
        'lePaymentSeries
        '
        Me.lePaymentSeries.Location = New System.Drawing.Point(801, 34)
        Me.lePaymentSeries.Name = ""
        Me.lePaymentSeries.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lePaymentSeries.Properties.NullText = ""
        Me.lePaymentSeries.Properties.PopupView = Me.GridView4
        Me.lePaymentSeries.Size = New System.Drawing.Size(129, 20)
        Me.lePaymentSeries.StyleController = Me.stccTextController
        Me.lePaymentSeries.TabIndex = 7
        '
        'GridView4
        '
        Me.GridView4.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.GridView4.Name = ""
        Me.GridView4.OptionsFind.AlwaysVisible = True
        Me.GridView4.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView4.OptionsView.ShowAutoFilterRow = True
        Me.GridView4.OptionsView.ShowGroupPanel = False
        '
        'lblPaymentSeries
        '
        Me.lblPaymentSeries.Location = New System.Drawing.Point(696, 35)
        Me.lblPaymentSeries.Name = ""
        Me.lblPaymentSeries.Size = New System.Drawing.Size(94, 16)
        Me.lblPaymentSeries.StyleController = Me.stccLabelController
        Me.lblPaymentSeries.TabIndex = 39
        Me.lblPaymentSeries.Text = ""
        '
        'cmbJVexporttype
        '
        Me.cmbJVexporttype.Location = New System.Drawing.Point(501, 166)
        Me.cmbJVexporttype.Name = ""
        Me.cmbJVexporttype.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbJVexporttype.Properties.Items.AddRange(New Object() {"", "", "", ""})
        Me.cmbJVexporttype.Size = New System.Drawing.Size(176, 20)
        Me.cmbJVexporttype.StyleController = Me.stccTextController
        Me.cmbJVexporttype.TabIndex = 6
        '
        'lblJVexporttype
        '
        Me.lblJVexporttype.Location = New System.Drawing.Point(404, 166)
        Me.lblJVexporttype.Name = ""
        Me.lblJVexporttype.Size = New System.Drawing.Size(89, 16)
        Me.lblJVexporttype.StyleController = Me.stccLabelController
        Me.lblJVexporttype.TabIndex = 37
        Me.lblJVexporttype.Text = ""
        '
        'frmJVFileExport
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1309, 514)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.TabControl)
        Me.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject(""), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = ""
        Me.Text = ""
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabFileStatus.ResumeLayout(False)
        CType(Me.GrConReject, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrVwReject, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrConJVFileimp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrVwJVFileimp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabClientDet.ResumeLayout(False)
        Me.tabClientDet.PerformLayout()
        CType(Me.chkselectall.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl.ResumeLayout(False)
        CType(Me.leJVSeries.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridLookUpEdit1View, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbNarrCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dStartdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dStartdate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNaration1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNaration2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dEnddate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dEnddate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNaration3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNaration4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leFirm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leServiceState.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtMarginCheqDet.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtODINDetails.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtStampDuty.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtValuePac.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtProxyStampDuty.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAccountOpenDet.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.lePaymentSeries.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbJVexporttype.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
