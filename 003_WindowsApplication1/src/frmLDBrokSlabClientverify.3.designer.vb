<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLDBrokSlabClientverify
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLDBrokSlabClientverify))
        Me.Pnldate = New DevExpress.XtraEditors.PanelControl()
        Me.ddptodt = New DevExpress.XtraEditors.DateEdit()
        Me.ddpfromdt = New DevExpress.XtraEditors.DateEdit()
        Me.lblfromdt = New DevExpress.XtraEditors.LabelControl()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.lbltodt = New DevExpress.XtraEditors.LabelControl()
        Me.nchkVerifyAllRecords = New DevExpress.XtraEditors.CheckEdit()
        Me.stccCheckController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdExcel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.StyleController1 = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.lblRecordsVerified = New DevExpress.XtraEditors.LabelControl()
        Me.lblText2 = New DevExpress.XtraEditors.LabelControl()
        Me.lblTotalRecordstoVerify = New DevExpress.XtraEditors.LabelControl()
        Me.lblText1 = New DevExpress.XtraEditors.LabelControl()
        Me.tabMain = New DevExpress.XtraTab.XtraTabControl()
        Me.tbpagAuditDetails = New DevExpress.XtraTab.XtraTabPage()
        Me.grConJobbing = New DevExpress.XtraGrid.GridControl()
        Me.grVwJobbing = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.grConCarryForward = New DevExpress.XtraGrid.GridControl()
        Me.grVwCarry = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.grConDelivery = New DevExpress.XtraGrid.GridControl()
        Me.grVwDelivery = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.XtraTabPage3 = New DevExpress.XtraTab.XtraTabPage()
        Me.grConExtraBrok = New DevExpress.XtraGrid.GridControl()
        Me.grVwExtra = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.XtraTabPage4 = New DevExpress.XtraTab.XtraTabPage()
        Me.grConTurnOverBrok = New DevExpress.XtraGrid.GridControl()
        Me.grVwTurnOverBrok = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.chkentirefamily = New DevExpress.XtraEditors.CheckEdit()
        Me.PanelControl5 = New DevExpress.XtraEditors.PanelControl()
        Me.ccbofamily = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.pnlTop = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.grConBrokVerifyClient = New DevExpress.XtraGrid.GridControl()
        Me.grVwBrokVerifyClient = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CLDOWNCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCLIENTNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CFIRMNUMBER = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NVERIFY = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepVerify = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NREJECT = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repChkReject = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.Pnldate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pnldate.SuspendLayout()
        CType(Me.ddptodt.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddptodt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpfromdt.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpfromdt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nchkVerifyAllRecords.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccCheckController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.tabMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabMain.SuspendLayout()
        Me.tbpagAuditDetails.SuspendLayout()
        CType(Me.grConJobbing, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwJobbing, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage1.SuspendLayout()
        CType(Me.grConCarryForward, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwCarry, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage2.SuspendLayout()
        CType(Me.grConDelivery, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwDelivery, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage3.SuspendLayout()
        CType(Me.grConExtraBrok, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwExtra, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage4.SuspendLayout()
        CType(Me.grConTurnOverBrok, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwTurnOverBrok, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkentirefamily.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl5.SuspendLayout()
        CType(Me.ccbofamily.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTop.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.grConBrokVerifyClient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwBrokVerifyClient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepVerify, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repChkReject, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Pnldate
        '
        Me.Pnldate.Controls.Add(Me.ddptodt)
        Me.Pnldate.Controls.Add(Me.ddpfromdt)
        Me.Pnldate.Controls.Add(Me.lblfromdt)
        Me.Pnldate.Controls.Add(Me.lbltodt)
        Me.Pnldate.Location = New System.Drawing.Point(5, 20)
        Me.Pnldate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Pnldate.Name = "Pnldate"
        Me.Pnldate.Size = New System.Drawing.Size(296, 35)
        Me.Pnldate.TabIndex = 307
        '
        'ddptodt
        '
        Me.ddptodt.AllowDrop = True
        Me.ddptodt.EditValue = New Date(CType(0, Long))
        Me.ddptodt.EnterMoveNextControl = True
        Me.ddptodt.Location = New System.Drawing.Point(181, 6)
        Me.ddptodt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddptodt.Name = "ddptodt"
        Me.ddptodt.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddptodt.Properties.Appearance.Options.UseFont = True
        Me.ddptodt.Properties.AutoHeight = False
        Me.ddptodt.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddptodt.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddptodt.Properties.CalendarTimeProperties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F4)
        Me.ddptodt.Properties.CalendarTimeProperties.PopupBorderStyle = DevExpress.XtraEditors.Controls.PopupBorderStyles.Default
        Me.ddptodt.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.ddptodt.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddptodt.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.ddptodt.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddptodt.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.ddptodt.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddptodt.Size = New System.Drawing.Size(103, 23)
        Me.ddptodt.TabIndex = 306
        '
        'ddpfromdt
        '
        Me.ddpfromdt.AllowDrop = True
        Me.ddpfromdt.EditValue = New Date(CType(0, Long))
        Me.ddpfromdt.EnterMoveNextControl = True
        Me.ddpfromdt.Location = New System.Drawing.Point(49, 6)
        Me.ddpfromdt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddpfromdt.Name = "ddpfromdt"
        Me.ddpfromdt.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddpfromdt.Properties.Appearance.Options.UseFont = True
        Me.ddpfromdt.Properties.AutoHeight = False
        Me.ddpfromdt.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpfromdt.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpfromdt.Properties.CalendarTimeProperties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F4)
        Me.ddpfromdt.Properties.CalendarTimeProperties.PopupBorderStyle = DevExpress.XtraEditors.Controls.PopupBorderStyles.Default
        Me.ddpfromdt.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.ddpfromdt.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpfromdt.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.ddpfromdt.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpfromdt.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.ddpfromdt.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpfromdt.Size = New System.Drawing.Size(105, 23)
        Me.ddpfromdt.TabIndex = 305
        '
        'lblfromdt
        '
        Me.lblfromdt.Location = New System.Drawing.Point(6, 8)
        Me.lblfromdt.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lblfromdt.Name = "lblfromdt"
        Me.lblfromdt.Size = New System.Drawing.Size(34, 18)
        Me.lblfromdt.StyleController = Me.stccLabelController
        Me.lblfromdt.TabIndex = 303
        Me.lblfromdt.Text = "From"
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
        'lbltodt
        '
        Me.lbltodt.Location = New System.Drawing.Point(159, 9)
        Me.lbltodt.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.lbltodt.Name = "lbltodt"
        Me.lbltodt.Size = New System.Drawing.Size(20, 18)
        Me.lbltodt.StyleController = Me.stccLabelController
        Me.lbltodt.TabIndex = 304
        Me.lbltodt.Text = "To "
        '
        'nchkVerifyAllRecords
        '
        Me.nchkVerifyAllRecords.Location = New System.Drawing.Point(5, 5)
        Me.nchkVerifyAllRecords.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.nchkVerifyAllRecords.Name = "nchkVerifyAllRecords"
        Me.nchkVerifyAllRecords.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.nchkVerifyAllRecords.Properties.Appearance.Options.UseBackColor = True
        Me.nchkVerifyAllRecords.Properties.Caption = "Verify All Records"
        Me.nchkVerifyAllRecords.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.nchkVerifyAllRecords.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.nchkVerifyAllRecords.Size = New System.Drawing.Size(139, 22)
        Me.nchkVerifyAllRecords.StyleController = Me.stccCheckController
        Me.nchkVerifyAllRecords.TabIndex = 308
        Me.nchkVerifyAllRecords.Tag = ""
        '
        'stccCheckController
        '
        Me.stccCheckController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.Appearance.Options.UseFont = True
        Me.stccCheckController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.AppearanceDisabled.Options.UseFont = True
        Me.stccCheckController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.AppearanceDropDown.Options.UseFont = True
        Me.stccCheckController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.stccCheckController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccCheckController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stccCheckController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.AppearanceFocused.ForeColor = System.Drawing.Color.Blue
        Me.stccCheckController.AppearanceFocused.Options.UseFont = True
        Me.stccCheckController.AppearanceFocused.Options.UseForeColor = True
        Me.stccCheckController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccCheckController.AppearanceReadOnly.Options.UseFont = True
        Me.stccCheckController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'cmdExit
        '
        Me.cmdExit.Image = CType(resources.GetObject("cmdExit.Image"), System.Drawing.Image)
        Me.cmdExit.ImageIndex = 4
        Me.cmdExit.Location = New System.Drawing.Point(651, 21)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(38, 30)
        Me.cmdExit.TabIndex = 316
        Me.cmdExit.ToolTip = "Exit (Ctrl+X)"
        '
        'cmdExcel
        '
        Me.cmdExcel.Image = CType(resources.GetObject("cmdExcel.Image"), System.Drawing.Image)
        Me.cmdExcel.ImageIndex = 1
        Me.cmdExcel.Location = New System.Drawing.Point(606, 21)
        Me.cmdExcel.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(39, 30)
        Me.cmdExcel.TabIndex = 315
        Me.cmdExcel.ToolTip = "Excel (Ctrl+C)"
        '
        'cmdSave
        '
        Me.cmdSave.Image = CType(resources.GetObject("cmdSave.Image"), System.Drawing.Image)
        Me.cmdSave.ImageIndex = 1
        Me.cmdSave.Location = New System.Drawing.Point(561, 21)
        Me.cmdSave.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(39, 30)
        Me.cmdSave.TabIndex = 314
        Me.cmdSave.ToolTip = "Save (Ctrl+S)"
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Image = CType(resources.GetObject("cmdRefresh.Image"), System.Drawing.Image)
        Me.cmdRefresh.ImageIndex = 0
        Me.cmdRefresh.Location = New System.Drawing.Point(526, 21)
        Me.cmdRefresh.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(35, 30)
        Me.cmdRefresh.TabIndex = 313
        Me.cmdRefresh.ToolTip = "Refresh (Ctrl+R)"
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.BackColor = System.Drawing.Color.White
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseBackColor = True
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.Color.White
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
        'StyleController1
        '
        Me.StyleController1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController1.Appearance.Options.UseFont = True
        Me.StyleController1.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController1.AppearanceDisabled.Options.UseFont = True
        Me.StyleController1.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController1.AppearanceDropDown.Options.UseFont = True
        Me.StyleController1.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController1.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.StyleController1.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController1.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.StyleController1.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController1.AppearanceFocused.ForeColor = System.Drawing.Color.Blue
        Me.StyleController1.AppearanceFocused.Options.UseFont = True
        Me.StyleController1.AppearanceFocused.Options.UseForeColor = True
        Me.StyleController1.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController1.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.StyleController1.AppearanceReadOnly.Options.UseFont = True
        Me.StyleController1.AppearanceReadOnly.Options.UseForeColor = True
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.lblRecordsVerified)
        Me.PanelControl1.Controls.Add(Me.lblText2)
        Me.PanelControl1.Controls.Add(Me.lblTotalRecordstoVerify)
        Me.PanelControl1.Controls.Add(Me.lblText1)
        Me.PanelControl1.Controls.Add(Me.nchkVerifyAllRecords)
        Me.PanelControl1.Location = New System.Drawing.Point(3, 62)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(667, 33)
        Me.PanelControl1.TabIndex = 317
        '
        'lblRecordsVerified
        '
        Me.lblRecordsVerified.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.lblRecordsVerified.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblRecordsVerified.Location = New System.Drawing.Point(599, 7)
        Me.lblRecordsVerified.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblRecordsVerified.Name = "lblRecordsVerified"
        Me.lblRecordsVerified.Size = New System.Drawing.Size(35, 16)
        Me.lblRecordsVerified.StyleController = Me.stccLabelController
        Me.lblRecordsVerified.TabIndex = 315
        Me.lblRecordsVerified.Text = "xxxxx"
        Me.lblRecordsVerified.Visible = False
        '
        'lblText2
        '
        Me.lblText2.Location = New System.Drawing.Point(443, 7)
        Me.lblText2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblText2.Name = "lblText2"
        Me.lblText2.Size = New System.Drawing.Size(115, 18)
        Me.lblText2.StyleController = Me.stccLabelController
        Me.lblText2.TabIndex = 314
        Me.lblText2.Text = "Records Verified :"
        '
        'lblTotalRecordstoVerify
        '
        Me.lblTotalRecordstoVerify.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.lblTotalRecordstoVerify.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.lblTotalRecordstoVerify.Location = New System.Drawing.Point(369, 7)
        Me.lblTotalRecordstoVerify.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblTotalRecordstoVerify.Name = "lblTotalRecordstoVerify"
        Me.lblTotalRecordstoVerify.Size = New System.Drawing.Size(35, 16)
        Me.lblTotalRecordstoVerify.StyleController = Me.stccLabelController
        Me.lblTotalRecordstoVerify.TabIndex = 313
        Me.lblTotalRecordstoVerify.Text = "xxxxx"
        Me.lblTotalRecordstoVerify.Visible = False
        '
        'lblText1
        '
        Me.lblText1.Location = New System.Drawing.Point(185, 7)
        Me.lblText1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblText1.Name = "lblText1"
        Me.lblText1.Size = New System.Drawing.Size(155, 18)
        Me.lblText1.StyleController = Me.stccLabelController
        Me.lblText1.TabIndex = 312
        Me.lblText1.Text = "Total Records to Verify :"
        '
        'tabMain
        '
        Me.tabMain.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabMain.Appearance.Options.UseFont = True
        Me.tabMain.AppearancePage.Header.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.tabMain.AppearancePage.Header.Options.UseFont = True
        Me.tabMain.AppearancePage.Header.Options.UseTextOptions = True
        Me.tabMain.AppearancePage.Header.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tabMain.AppearancePage.HeaderActive.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.tabMain.AppearancePage.HeaderActive.Options.UseFont = True
        Me.tabMain.AppearancePage.HeaderActive.Options.UseTextOptions = True
        Me.tabMain.AppearancePage.HeaderActive.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tabMain.AppearancePage.HeaderDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.tabMain.AppearancePage.HeaderDisabled.Options.UseFont = True
        Me.tabMain.AppearancePage.HeaderDisabled.Options.UseTextOptions = True
        Me.tabMain.AppearancePage.HeaderDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tabMain.AppearancePage.HeaderHotTracked.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.tabMain.AppearancePage.HeaderHotTracked.Options.UseFont = True
        Me.tabMain.AppearancePage.HeaderHotTracked.Options.UseTextOptions = True
        Me.tabMain.AppearancePage.HeaderHotTracked.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tabMain.AppearancePage.PageClient.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.tabMain.AppearancePage.PageClient.Options.UseFont = True
        Me.tabMain.AppearancePage.PageClient.Options.UseTextOptions = True
        Me.tabMain.AppearancePage.PageClient.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tabMain.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.tabMain.Location = New System.Drawing.Point(0, 308)
        Me.tabMain.MultiLine = DevExpress.Utils.DefaultBoolean.[True]
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedTabPage = Me.tbpagAuditDetails
        Me.tabMain.Size = New System.Drawing.Size(932, 267)
        Me.tabMain.TabIndex = 318
        Me.tabMain.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tbpagAuditDetails, Me.XtraTabPage1, Me.XtraTabPage2, Me.XtraTabPage3, Me.XtraTabPage4})
        '
        'tbpagAuditDetails
        '
        Me.tbpagAuditDetails.Controls.Add(Me.grConJobbing)
        Me.tbpagAuditDetails.Name = "tbpagAuditDetails"
        Me.tbpagAuditDetails.Size = New System.Drawing.Size(926, 234)
        Me.tbpagAuditDetails.Text = "Jobbing "
        '
        'grConJobbing
        '
        Me.grConJobbing.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConJobbing.Location = New System.Drawing.Point(0, 0)
        Me.grConJobbing.MainView = Me.grVwJobbing
        Me.grConJobbing.Name = "grConJobbing"
        Me.grConJobbing.Size = New System.Drawing.Size(926, 234)
        Me.grConJobbing.TabIndex = 1
        Me.grConJobbing.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwJobbing})
        '
        'grVwJobbing
        '
        Me.grVwJobbing.GridControl = Me.grConJobbing
        Me.grVwJobbing.Name = "grVwJobbing"
        Me.grVwJobbing.OptionsView.ShowGroupPanel = False
        '
        'XtraTabPage1
        '
        Me.XtraTabPage1.Controls.Add(Me.grConCarryForward)
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.Size = New System.Drawing.Size(926, 234)
        Me.XtraTabPage1.Text = "Carry Forward "
        '
        'grConCarryForward
        '
        Me.grConCarryForward.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConCarryForward.Location = New System.Drawing.Point(0, 0)
        Me.grConCarryForward.MainView = Me.grVwCarry
        Me.grConCarryForward.Name = "grConCarryForward"
        Me.grConCarryForward.Size = New System.Drawing.Size(926, 234)
        Me.grConCarryForward.TabIndex = 2
        Me.grConCarryForward.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwCarry})
        '
        'grVwCarry
        '
        Me.grVwCarry.GridControl = Me.grConCarryForward
        Me.grVwCarry.Name = "grVwCarry"
        Me.grVwCarry.OptionsView.ShowGroupPanel = False
        '
        'XtraTabPage2
        '
        Me.XtraTabPage2.Controls.Add(Me.grConDelivery)
        Me.XtraTabPage2.Name = "XtraTabPage2"
        Me.XtraTabPage2.Size = New System.Drawing.Size(926, 234)
        Me.XtraTabPage2.Text = "Delivery Brok "
        '
        'grConDelivery
        '
        Me.grConDelivery.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConDelivery.Location = New System.Drawing.Point(0, 0)
        Me.grConDelivery.MainView = Me.grVwDelivery
        Me.grConDelivery.Name = "grConDelivery"
        Me.grConDelivery.Size = New System.Drawing.Size(926, 234)
        Me.grConDelivery.TabIndex = 2
        Me.grConDelivery.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwDelivery})
        '
        'grVwDelivery
        '
        Me.grVwDelivery.GridControl = Me.grConDelivery
        Me.grVwDelivery.Name = "grVwDelivery"
        Me.grVwDelivery.OptionsView.ShowGroupPanel = False
        '
        'XtraTabPage3
        '
        Me.XtraTabPage3.Controls.Add(Me.grConExtraBrok)
        Me.XtraTabPage3.Name = "XtraTabPage3"
        Me.XtraTabPage3.Size = New System.Drawing.Size(926, 234)
        Me.XtraTabPage3.Text = "Extra Brok"
        '
        'grConExtraBrok
        '
        Me.grConExtraBrok.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConExtraBrok.Location = New System.Drawing.Point(0, 0)
        Me.grConExtraBrok.MainView = Me.grVwExtra
        Me.grConExtraBrok.Name = "grConExtraBrok"
        Me.grConExtraBrok.Size = New System.Drawing.Size(926, 234)
        Me.grConExtraBrok.TabIndex = 2
        Me.grConExtraBrok.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwExtra})
        '
        'grVwExtra
        '
        Me.grVwExtra.GridControl = Me.grConExtraBrok
        Me.grVwExtra.Name = "grVwExtra"
        Me.grVwExtra.OptionsView.ShowGroupPanel = False
        '
        'XtraTabPage4
        '
        Me.XtraTabPage4.Controls.Add(Me.grConTurnOverBrok)
        Me.XtraTabPage4.Name = "XtraTabPage4"
        Me.XtraTabPage4.Size = New System.Drawing.Size(926, 234)
        Me.XtraTabPage4.Text = "TurnOver Charges"
        '
        'grConTurnOverBrok
        '
        Me.grConTurnOverBrok.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConTurnOverBrok.Location = New System.Drawing.Point(0, 0)
        Me.grConTurnOverBrok.MainView = Me.grVwTurnOverBrok
        Me.grConTurnOverBrok.Name = "grConTurnOverBrok"
        Me.grConTurnOverBrok.Size = New System.Drawing.Size(926, 234)
        Me.grConTurnOverBrok.TabIndex = 2
        Me.grConTurnOverBrok.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwTurnOverBrok})
        '
        'grVwTurnOverBrok
        '
        Me.grVwTurnOverBrok.GridControl = Me.grConTurnOverBrok
        Me.grVwTurnOverBrok.Name = "grVwTurnOverBrok"
        Me.grVwTurnOverBrok.OptionsView.ShowGroupPanel = False
        '
        'chkentirefamily
        '
        Me.chkentirefamily.Location = New System.Drawing.Point(320, 4)
        Me.chkentirefamily.Name = "chkentirefamily"
        Me.chkentirefamily.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.chkentirefamily.Properties.Appearance.Options.UseBackColor = True
        Me.chkentirefamily.Properties.Caption = "Entire Family"
        Me.chkentirefamily.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkentirefamily.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkentirefamily.Size = New System.Drawing.Size(122, 22)
        Me.chkentirefamily.StyleController = Me.stccCheckController
        Me.chkentirefamily.TabIndex = 320
        Me.chkentirefamily.Tag = ""
        '
        'PanelControl5
        '
        Me.PanelControl5.Controls.Add(Me.ccbofamily)
        Me.PanelControl5.Controls.Add(Me.LabelControl2)
        Me.PanelControl5.Location = New System.Drawing.Point(307, 20)
        Me.PanelControl5.Name = "PanelControl5"
        Me.PanelControl5.Size = New System.Drawing.Size(214, 35)
        Me.PanelControl5.TabIndex = 319
        '
        'ccbofamily
        '
        Me.ccbofamily.Location = New System.Drawing.Point(63, 7)
        Me.ccbofamily.Name = "ccbofamily"
        Me.ccbofamily.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ccbofamily.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ccbofamily.Size = New System.Drawing.Size(145, 24)
        Me.ccbofamily.StyleController = Me.stccTextController
        Me.ccbofamily.TabIndex = 6
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(8, 10)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(49, 18)
        Me.LabelControl2.StyleController = Me.stccLabelController
        Me.LabelControl2.TabIndex = 307
        Me.LabelControl2.Text = "Family "
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.PanelControl1)
        Me.pnlTop.Controls.Add(Me.Pnldate)
        Me.pnlTop.Controls.Add(Me.chkentirefamily)
        Me.pnlTop.Controls.Add(Me.cmdExit)
        Me.pnlTop.Controls.Add(Me.cmdExcel)
        Me.pnlTop.Controls.Add(Me.PanelControl5)
        Me.pnlTop.Controls.Add(Me.cmdSave)
        Me.pnlTop.Controls.Add(Me.cmdRefresh)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(932, 105)
        Me.pnlTop.TabIndex = 322
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.grConBrokVerifyClient)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl2.Location = New System.Drawing.Point(0, 105)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(932, 203)
        Me.PanelControl2.TabIndex = 323
        '
        'grConBrokVerifyClient
        '
        Me.grConBrokVerifyClient.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConBrokVerifyClient.Location = New System.Drawing.Point(2, 2)
        Me.grConBrokVerifyClient.MainView = Me.grVwBrokVerifyClient
        Me.grConBrokVerifyClient.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConBrokVerifyClient.Name = "grConBrokVerifyClient"
        Me.grConBrokVerifyClient.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repChkReject})
        Me.grConBrokVerifyClient.Size = New System.Drawing.Size(928, 199)
        Me.grConBrokVerifyClient.TabIndex = 259
        Me.grConBrokVerifyClient.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwBrokVerifyClient, Me.GridView2})
        '
        'grVwBrokVerifyClient
        '
        Me.grVwBrokVerifyClient.ColumnPanelRowHeight = 30
        Me.grVwBrokVerifyClient.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CLDOWNCODE, Me.CCLIENTNAME, Me.CFIRMNUMBER, Me.NVERIFY, Me.GridColumn2, Me.NREJECT})
        Me.grVwBrokVerifyClient.GridControl = Me.grConBrokVerifyClient
        Me.grVwBrokVerifyClient.Name = "grVwBrokVerifyClient"
        Me.grVwBrokVerifyClient.OptionsBehavior.AllowIncrementalSearch = True
        Me.grVwBrokVerifyClient.OptionsDetail.AutoZoomDetail = True
        Me.grVwBrokVerifyClient.OptionsMenu.EnableColumnMenu = False
        Me.grVwBrokVerifyClient.OptionsView.ColumnAutoWidth = False
        Me.grVwBrokVerifyClient.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grVwBrokVerifyClient.OptionsView.ShowGroupPanel = False
        '
        'CLDOWNCODE
        '
        Me.CLDOWNCODE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.CLDOWNCODE.AppearanceCell.Options.UseFont = True
        Me.CLDOWNCODE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CLDOWNCODE.AppearanceHeader.Options.UseFont = True
        Me.CLDOWNCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CLDOWNCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CLDOWNCODE.Caption = "Code"
        Me.CLDOWNCODE.FieldName = "CLDOWNCODE"
        Me.CLDOWNCODE.Name = "CLDOWNCODE"
        Me.CLDOWNCODE.OptionsColumn.AllowEdit = False
        Me.CLDOWNCODE.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.CLDOWNCODE.OptionsColumn.FixedWidth = True
        Me.CLDOWNCODE.Visible = True
        Me.CLDOWNCODE.VisibleIndex = 0
        Me.CLDOWNCODE.Width = 100
        '
        'CCLIENTNAME
        '
        Me.CCLIENTNAME.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.CCLIENTNAME.AppearanceCell.Options.UseFont = True
        Me.CCLIENTNAME.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CCLIENTNAME.AppearanceHeader.Options.UseFont = True
        Me.CCLIENTNAME.AppearanceHeader.Options.UseTextOptions = True
        Me.CCLIENTNAME.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCLIENTNAME.Caption = "Client Name"
        Me.CCLIENTNAME.FieldName = "CCLIENTNAME"
        Me.CCLIENTNAME.Name = "CCLIENTNAME"
        Me.CCLIENTNAME.OptionsColumn.AllowEdit = False
        Me.CCLIENTNAME.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.CCLIENTNAME.OptionsColumn.FixedWidth = True
        Me.CCLIENTNAME.Visible = True
        Me.CCLIENTNAME.VisibleIndex = 1
        Me.CCLIENTNAME.Width = 405
        '
        'CFIRMNUMBER
        '
        Me.CFIRMNUMBER.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.CFIRMNUMBER.AppearanceCell.Options.UseFont = True
        Me.CFIRMNUMBER.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CFIRMNUMBER.AppearanceHeader.Options.UseFont = True
        Me.CFIRMNUMBER.AppearanceHeader.Options.UseTextOptions = True
        Me.CFIRMNUMBER.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CFIRMNUMBER.Caption = "Firm Number"
        Me.CFIRMNUMBER.FieldName = "CFIRMNUMBER"
        Me.CFIRMNUMBER.Name = "CFIRMNUMBER"
        Me.CFIRMNUMBER.OptionsColumn.AllowEdit = False
        Me.CFIRMNUMBER.OptionsColumn.FixedWidth = True
        Me.CFIRMNUMBER.OptionsFilter.AllowFilter = False
        Me.CFIRMNUMBER.Visible = True
        Me.CFIRMNUMBER.VisibleIndex = 2
        Me.CFIRMNUMBER.Width = 162
        '
        'NVERIFY
        '
        Me.NVERIFY.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.NVERIFY.AppearanceCell.Options.UseFont = True
        Me.NVERIFY.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.NVERIFY.AppearanceHeader.Options.UseFont = True
        Me.NVERIFY.AppearanceHeader.Options.UseTextOptions = True
        Me.NVERIFY.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.NVERIFY.Caption = "Verify"
        Me.NVERIFY.ColumnEdit = Me.RepVerify
        Me.NVERIFY.FieldName = "NVERIFY"
        Me.NVERIFY.Name = "NVERIFY"
        Me.NVERIFY.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.NVERIFY.OptionsColumn.FixedWidth = True
        Me.NVERIFY.Visible = True
        Me.NVERIFY.VisibleIndex = 3
        Me.NVERIFY.Width = 124
        '
        'RepVerify
        '
        Me.RepVerify.AutoHeight = False
        Me.RepVerify.Caption = "Check"
        Me.RepVerify.Name = "RepVerify"
        Me.RepVerify.ValueChecked = New Decimal(New Integer() {1, 0, 0, 0})
        Me.RepVerify.ValueGrayed = New Decimal(New Integer() {0, 0, 0, 0})
        Me.RepVerify.ValueUnchecked = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "GridColumn2"
        Me.GridColumn2.FieldName = "NCOMMONCLIENTNUMBER"
        Me.GridColumn2.Name = "GridColumn2"
        '
        'NREJECT
        '
        Me.NREJECT.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.2!)
        Me.NREJECT.AppearanceCell.Options.UseFont = True
        Me.NREJECT.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.NREJECT.AppearanceHeader.Options.UseFont = True
        Me.NREJECT.AppearanceHeader.Options.UseTextOptions = True
        Me.NREJECT.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.NREJECT.Caption = "Reject"
        Me.NREJECT.ColumnEdit = Me.repChkReject
        Me.NREJECT.FieldName = "NREJECT"
        Me.NREJECT.Name = "NREJECT"
        Me.NREJECT.Visible = True
        Me.NREJECT.VisibleIndex = 4
        Me.NREJECT.Width = 119
        '
        'repChkReject
        '
        Me.repChkReject.AutoHeight = False
        Me.repChkReject.Caption = "Check"
        Me.repChkReject.Name = "repChkReject"
        Me.repChkReject.ValueChecked = New Decimal(New Integer() {1, 0, 0, 0})
        Me.repChkReject.ValueGrayed = New Decimal(New Integer() {0, 0, 0, 0})
        Me.repChkReject.ValueUnchecked = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.grConBrokVerifyClient
        Me.GridView2.Name = "GridView2"
        Me.GridView2.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Never
        '
        'frmLDBrokSlabClientverify
        '
        Me.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(932, 575)
        Me.Controls.Add(Me.PanelControl2)
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.tabMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmLDBrokSlabClientverify"
        Me.Text = "Modified Brokerage Client Verification"
        CType(Me.Pnldate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pnldate.ResumeLayout(False)
        Me.Pnldate.PerformLayout()
        CType(Me.ddptodt.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddptodt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpfromdt.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpfromdt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nchkVerifyAllRecords.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccCheckController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.tabMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabMain.ResumeLayout(False)
        Me.tbpagAuditDetails.ResumeLayout(False)
        CType(Me.grConJobbing, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwJobbing, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage1.ResumeLayout(False)
        CType(Me.grConCarryForward, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwCarry, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage2.ResumeLayout(False)
        CType(Me.grConDelivery, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwDelivery, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage3.ResumeLayout(False)
        CType(Me.grConExtraBrok, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwExtra, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage4.ResumeLayout(False)
        CType(Me.grConTurnOverBrok, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwTurnOverBrok, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkentirefamily.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl5.ResumeLayout(False)
        Me.PanelControl5.PerformLayout()
        CType(Me.ccbofamily.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTop.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.grConBrokVerifyClient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwBrokVerifyClient, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepVerify, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repChkReject, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Pnldate As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ddptodt As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ddpfromdt As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblfromdt As DevExpress.XtraEditors.LabelControl
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents lbltodt As DevExpress.XtraEditors.LabelControl
    Friend WithEvents nchkVerifyAllRecords As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents stccCheckController As DevExpress.XtraEditors.StyleController
    Friend WithEvents cmdExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdExcel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents StyleController1 As DevExpress.XtraEditors.StyleController
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents lblRecordsVerified As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblText2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblTotalRecordstoVerify As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblText1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents tabMain As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents tbpagAuditDetails As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents grConJobbing As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwJobbing As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents XtraTabPage1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents grConCarryForward As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwCarry As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents XtraTabPage2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents grConDelivery As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwDelivery As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents XtraTabPage3 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents grConExtraBrok As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwExtra As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents XtraTabPage4 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents grConTurnOverBrok As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwTurnOverBrok As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents chkentirefamily As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents PanelControl5 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents ccbofamily As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents pnlTop As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents grConBrokVerifyClient As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwBrokVerifyClient As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents CLDOWNCODE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CCLIENTNAME As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CFIRMNUMBER As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NVERIFY As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepVerify As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NREJECT As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repChkReject As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Private components As System.ComponentModel.IContainer
End Class
