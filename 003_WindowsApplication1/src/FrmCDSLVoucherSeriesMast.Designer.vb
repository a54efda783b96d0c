Partial Class FrmCDSLVoucherSeriesMast
    Inherits FrmCDSLBase

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCDSLVoucherSeriesMast))
        Me.LayCtrlBranch = New DevExpress.XtraLayout.LayoutControl()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.chkCorrelateVoucher = New DevExpress.XtraEditors.CheckEdit()
        Me.leBank = New DevExpress.XtraEditors.LookUpEdit()
        Me.ntxtLastSeriesNo = New DevExpress.XtraEditors.TextEdit()
        Me.dteSeriesDate = New DevExpress.XtraEditors.DateEdit()
        Me.leBranch = New DevExpress.XtraEditors.LookUpEdit()
        Me.grConFirmDetails = New DevExpress.XtraGrid.GridControl()
        Me.grVwFirmDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ColSelect = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepChkSelect = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.ColDPCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColFirmNo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ctxtSeriesDesc = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtSeriesCode = New DevExpress.XtraEditors.TextEdit()
        Me.chkCboEditFirmNo = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.cboSeriesTag = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cboSeriesMonth = New DevExpress.XtraEditors.ImageComboBoxEdit()
        Me.cboSeriesType = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.imageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayCtrlRootGrp = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem3 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem4 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem2 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem7 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem13 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem6 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.lblSeriesData = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayitemcboSeriesMonth = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layItemdteSeriesDate = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.grconDPDetails = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainPanel.SuspendLayout()
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayCtrlBranch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayCtrlBranch.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.chkCorrelateVoucher.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leBank.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtLastSeriesNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteSeriesDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteSeriesDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leBranch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConFirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwFirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtSeriesDesc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtSeriesCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCboEditFirmNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSeriesTag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSeriesMonth.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboSeriesType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayCtrlRootGrp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblSeriesData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayitemcboSeriesMonth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layItemdteSeriesDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconDPDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StyleController
        '
        Me.StyleController.Appearance.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceFocused.Options.UseBackColor = True
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.LayCtrlBranch)
        Me.MainPanel.Size = New System.Drawing.Size(752, 311)
        Me.MainPanel.Controls.SetChildIndex(Me.grConAllData, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.LayCtrlBranch, 0)
        '
        'grConAllData.EmbeddedNavigator
        '
        Me.grConAllData.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConAllData.Location = New System.Drawing.Point(2, 191)
        Me.grConAllData.Size = New System.Drawing.Size(748, 118)
        '
        'LayCtrlBranch
        '
        Me.LayCtrlBranch.Controls.Add(Me.GroupControl1)
        Me.LayCtrlBranch.Controls.Add(Me.ntxtLastSeriesNo)
        Me.LayCtrlBranch.Controls.Add(Me.dteSeriesDate)
        Me.LayCtrlBranch.Controls.Add(Me.leBranch)
        Me.LayCtrlBranch.Controls.Add(Me.grConFirmDetails)
        Me.LayCtrlBranch.Controls.Add(Me.ctxtSeriesDesc)
        Me.LayCtrlBranch.Controls.Add(Me.ctxtSeriesCode)
        Me.LayCtrlBranch.Controls.Add(Me.chkCboEditFirmNo)
        Me.LayCtrlBranch.Controls.Add(Me.cboSeriesTag)
        Me.LayCtrlBranch.Controls.Add(Me.cboSeriesMonth)
        Me.LayCtrlBranch.Controls.Add(Me.cboSeriesType)
        Me.LayCtrlBranch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayCtrlBranch.Images = Me.imageCollection1
        Me.LayCtrlBranch.Location = New System.Drawing.Point(2, 2)
        Me.LayCtrlBranch.Margin = New System.Windows.Forms.Padding(2)
        Me.LayCtrlBranch.Name = "LayCtrlBranch"
        Me.LayCtrlBranch.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(58, 78, 250, 350)
        Me.LayCtrlBranch.OptionsFocus.AllowFocusTabbedGroups = False
        Me.LayCtrlBranch.Root = Me.LayCtrlRootGrp
        Me.LayCtrlBranch.Size = New System.Drawing.Size(748, 189)
        Me.LayCtrlBranch.StyleController = Me.StyleController
        Me.LayCtrlBranch.TabIndex = 19
        Me.LayCtrlBranch.Text = "LayCtrlBranch"
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.GroupControl1.Controls.Add(Me.LabelControl1)
        Me.GroupControl1.Controls.Add(Me.chkCorrelateVoucher)
        Me.GroupControl1.Controls.Add(Me.leBank)
        Me.GroupControl1.Location = New System.Drawing.Point(8, 142)
        Me.GroupControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(520, 39)
        Me.GroupControl1.TabIndex = 30
        Me.GroupControl1.Text = "Correlate Voucher"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(9, 21)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(69, 14)
        Me.LabelControl1.TabIndex = 12
        Me.LabelControl1.Text = "Default Bank"
        '
        'chkCorrelateVoucher
        '
        Me.chkCorrelateVoucher.Location = New System.Drawing.Point(5, 0)
        Me.chkCorrelateVoucher.Margin = New System.Windows.Forms.Padding(2)
        Me.chkCorrelateVoucher.Name = "chkCorrelateVoucher"
        Me.chkCorrelateVoucher.Properties.Appearance.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCorrelateVoucher.Properties.Appearance.Options.UseFont = True
        Me.chkCorrelateVoucher.Properties.Caption = ""
        Me.chkCorrelateVoucher.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkCorrelateVoucher.Properties.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.chkCorrelateVoucher.Properties.ValueChecked = CType(1S, Short)
        Me.chkCorrelateVoucher.Properties.ValueGrayed = CType(0S, Short)
        Me.chkCorrelateVoucher.Properties.ValueUnchecked = CType(0S, Short)
        Me.chkCorrelateVoucher.Size = New System.Drawing.Size(201, 19)
        Me.chkCorrelateVoucher.TabIndex = 0
        '
        'leBank
        '
        Me.leBank.Location = New System.Drawing.Point(88, 19)
        Me.leBank.Margin = New System.Windows.Forms.Padding(2)
        Me.leBank.Name = "leBank"
        Me.leBank.Properties.Appearance.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leBank.Properties.Appearance.Options.UseFont = True
        Me.leBank.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.leBank.Properties.AppearanceDropDown.Options.UseFont = True
        Me.leBank.Properties.AppearanceDropDownHeader.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.leBank.Properties.AppearanceDropDownHeader.Options.UseFont = True
        Me.leBank.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leBank.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.leBank.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.leBank.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("BankCode", "Code", 30, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("BankName", "Bank Name", 80, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.leBank.Properties.DisplayMember = "BankName"
        Me.leBank.Properties.NullText = ""
        Me.leBank.Properties.PopupWidth = 440
        Me.leBank.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leBank.Properties.ValueMember = "BankCode"
        Me.leBank.Size = New System.Drawing.Size(334, 20)
        Me.leBank.TabIndex = 11
        '
        'ntxtLastSeriesNo
        '
        Me.ntxtLastSeriesNo.Location = New System.Drawing.Point(375, 98)
        Me.ntxtLastSeriesNo.Margin = New System.Windows.Forms.Padding(2)
        Me.ntxtLastSeriesNo.Name = "ntxtLastSeriesNo"
        Me.ntxtLastSeriesNo.Properties.MaxLength = 6
        Me.ntxtLastSeriesNo.Size = New System.Drawing.Size(153, 18)
        Me.ntxtLastSeriesNo.StyleController = Me.LayCtrlBranch
        Me.ntxtLastSeriesNo.TabIndex = 28
        '
        'dteSeriesDate
        '
        Me.dteSeriesDate.EditValue = Nothing
        Me.dteSeriesDate.Location = New System.Drawing.Point(452, 120)
        Me.dteSeriesDate.Margin = New System.Windows.Forms.Padding(2)
        Me.dteSeriesDate.Name = "dteSeriesDate"
        Me.dteSeriesDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dteSeriesDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dteSeriesDate.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.dteSeriesDate.Properties.DisplayFormat.FormatString = "d"
        Me.dteSeriesDate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.dteSeriesDate.Properties.EditFormat.FormatString = "d"
        Me.dteSeriesDate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.dteSeriesDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dteSeriesDate.Size = New System.Drawing.Size(64, 18)
        Me.dteSeriesDate.StyleController = Me.LayCtrlBranch
        Me.dteSeriesDate.TabIndex = 27
        '
        'leBranch
        '
        Me.leBranch.Location = New System.Drawing.Point(375, 32)
        Me.leBranch.Margin = New System.Windows.Forms.Padding(2)
        Me.leBranch.Name = "leBranch"
        Me.leBranch.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leBranch.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.leBranch.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("BRANCH_CODE", "Code", 30, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("BRANCH_NAME", "DP Name", 100, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.leBranch.Properties.DisplayMember = "BRANCH_NAME"
        Me.leBranch.Properties.NullText = ""
        Me.leBranch.Properties.PopupWidth = 150
        Me.leBranch.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leBranch.Properties.ValueMember = "BRANCH_CODE"
        Me.leBranch.Size = New System.Drawing.Size(153, 18)
        Me.leBranch.StyleController = Me.LayCtrlBranch
        Me.leBranch.TabIndex = 19
        '
        'grConFirmDetails
        '
        Me.grConFirmDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConFirmDetails.Location = New System.Drawing.Point(537, 56)
        Me.grConFirmDetails.MainView = Me.grVwFirmDetails
        Me.grConFirmDetails.Margin = New System.Windows.Forms.Padding(2)
        Me.grConFirmDetails.Name = "grConFirmDetails"
        Me.grConFirmDetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepChkSelect})
        Me.grConFirmDetails.Size = New System.Drawing.Size(198, 120)
        Me.grConFirmDetails.TabIndex = 18
        Me.grConFirmDetails.TabStop = False
        Me.grConFirmDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwFirmDetails})
        '
        'grVwFirmDetails
        '
        Me.grVwFirmDetails.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ColSelect, Me.ColDPCode, Me.GridColumn3, Me.ColFirmNo})
        Me.grVwFirmDetails.DetailHeight = 275
        Me.grVwFirmDetails.GridControl = Me.grConFirmDetails
        Me.grVwFirmDetails.Name = "grVwFirmDetails"
        Me.grVwFirmDetails.OptionsView.ShowGroupPanel = False
        '
        'ColSelect
        '
        Me.ColSelect.AppearanceHeader.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.ColSelect.AppearanceHeader.Options.UseFont = True
        Me.ColSelect.AppearanceHeader.Options.UseTextOptions = True
        Me.ColSelect.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColSelect.Caption = "Select"
        Me.ColSelect.ColumnEdit = Me.RepChkSelect
        Me.ColSelect.FieldName = "DBSelect"
        Me.ColSelect.Name = "ColSelect"
        Me.ColSelect.Visible = True
        Me.ColSelect.VisibleIndex = 0
        Me.ColSelect.Width = 489
        '
        'RepChkSelect
        '
        Me.RepChkSelect.AutoHeight = False
        Me.RepChkSelect.Caption = "Check"
        Me.RepChkSelect.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.[Default]
        Me.RepChkSelect.Name = "RepChkSelect"
        Me.RepChkSelect.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.RepChkSelect.ValueChecked = "O"
        Me.RepChkSelect.ValueGrayed = "0"
        Me.RepChkSelect.ValueUnchecked = "0"
        '
        'ColDPCode
        '
        Me.ColDPCode.AppearanceHeader.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.ColDPCode.AppearanceHeader.Options.UseFont = True
        Me.ColDPCode.AppearanceHeader.Options.UseTextOptions = True
        Me.ColDPCode.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColDPCode.Caption = "DP Code"
        Me.ColDPCode.FieldName = "DpCode"
        Me.ColDPCode.Name = "ColDPCode"
        Me.ColDPCode.OptionsColumn.AllowEdit = False
        Me.ColDPCode.Visible = True
        Me.ColDPCode.VisibleIndex = 1
        Me.ColDPCode.Width = 691
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceHeader.Font = New System.Drawing.Font("Arial", 7.8!)
        Me.GridColumn3.AppearanceHeader.Options.UseFont = True
        Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.Caption = "Firm No"
        Me.GridColumn3.FieldName = "FIRM_NO"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowEdit = False
        Me.GridColumn3.Width = 163
        '
        'ColFirmNo
        '
        Me.ColFirmNo.Caption = "Firm"
        Me.ColFirmNo.FieldName = "Firm"
        Me.ColFirmNo.Name = "ColFirmNo"
        Me.ColFirmNo.OptionsColumn.AllowEdit = False
        '
        'ctxtSeriesDesc
        '
        Me.ctxtSeriesDesc.Location = New System.Drawing.Point(113, 76)
        Me.ctxtSeriesDesc.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtSeriesDesc.Name = "ctxtSeriesDesc"
        Me.ctxtSeriesDesc.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtSeriesDesc.Properties.MaxLength = 25
        Me.ctxtSeriesDesc.Size = New System.Drawing.Size(415, 18)
        Me.ctxtSeriesDesc.StyleController = Me.LayCtrlBranch
        Me.ctxtSeriesDesc.TabIndex = 6
        '
        'ctxtSeriesCode
        '
        Me.ctxtSeriesCode.Location = New System.Drawing.Point(113, 54)
        Me.ctxtSeriesCode.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtSeriesCode.Name = "ctxtSeriesCode"
        Me.ctxtSeriesCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtSeriesCode.Properties.MaxLength = 8
        Me.ctxtSeriesCode.Size = New System.Drawing.Size(156, 18)
        Me.ctxtSeriesCode.StyleController = Me.LayCtrlBranch
        Me.ctxtSeriesCode.TabIndex = 5
        '
        'chkCboEditFirmNo
        '
        Me.chkCboEditFirmNo.Location = New System.Drawing.Point(113, 32)
        Me.chkCboEditFirmNo.Margin = New System.Windows.Forms.Padding(2)
        Me.chkCboEditFirmNo.Name = "chkCboEditFirmNo"
        Me.chkCboEditFirmNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.chkCboEditFirmNo.Size = New System.Drawing.Size(156, 18)
        Me.chkCboEditFirmNo.StyleController = Me.LayCtrlBranch
        Me.chkCboEditFirmNo.TabIndex = 4
        '
        'cboSeriesTag
        '
        Me.cboSeriesTag.Location = New System.Drawing.Point(113, 98)
        Me.cboSeriesTag.Margin = New System.Windows.Forms.Padding(2)
        Me.cboSeriesTag.Name = "cboSeriesTag"
        Me.cboSeriesTag.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboSeriesTag.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cboSeriesTag.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.cboSeriesTag.Properties.Items.AddRange(New Object() {"NIL", "ARBI", "INTEREST"})
        Me.cboSeriesTag.Properties.MaxLength = 17
        Me.cboSeriesTag.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboSeriesTag.Size = New System.Drawing.Size(156, 18)
        Me.cboSeriesTag.StyleController = Me.LayCtrlBranch
        Me.cboSeriesTag.TabIndex = 24
        '
        'cboSeriesMonth
        '
        Me.cboSeriesMonth.Location = New System.Drawing.Point(375, 120)
        Me.cboSeriesMonth.Margin = New System.Windows.Forms.Padding(2)
        Me.cboSeriesMonth.Name = "cboSeriesMonth"
        Me.cboSeriesMonth.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboSeriesMonth.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.cboSeriesMonth.Properties.EditFormat.FormatString = "yyyyMMddhhmmd"
        Me.cboSeriesMonth.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.cboSeriesMonth.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("'DPDAILY'", "D", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("'DPWEEKLY'", "W", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("'DPMONTHLY'", "M", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("'DPQUARTERLY'", "Q", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("'DPHALFYEARLY'", "H", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("'DPANNUALLY'", "Y", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("'DPFortNightly'", "F", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("'DPApril'", "A", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("'DPMay'", "B", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("JUNE", "C", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("'DPJUly'", "E", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("'DPAugust'", "G", -1)})
        Me.cboSeriesMonth.Properties.MaxLength = 40
        Me.cboSeriesMonth.Size = New System.Drawing.Size(73, 18)
        Me.cboSeriesMonth.StyleController = Me.LayCtrlBranch
        Me.cboSeriesMonth.TabIndex = 26
        '
        'cboSeriesType
        '
        Me.cboSeriesType.Location = New System.Drawing.Point(113, 120)
        Me.cboSeriesType.Margin = New System.Windows.Forms.Padding(2)
        Me.cboSeriesType.Name = "cboSeriesType"
        Me.cboSeriesType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboSeriesType.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.cboSeriesType.Properties.Items.AddRange(New Object() {"GENERAL", "JOURNAL", "APWS"})
        Me.cboSeriesType.Properties.MaxLength = 17
        Me.cboSeriesType.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboSeriesType.Size = New System.Drawing.Size(156, 18)
        Me.cboSeriesType.StyleController = Me.LayCtrlBranch
        Me.cboSeriesType.TabIndex = 25
        '
        'imageCollection1
        '
        Me.imageCollection1.ImageStream = CType(resources.GetObject("imageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imageCollection1.Images.SetKeyName(5, "4.gif")
        '
        'LayCtrlRootGrp
        '
        Me.LayCtrlRootGrp.AppearanceGroup.Font = New System.Drawing.Font("Arial", 7.8!, System.Drawing.FontStyle.Bold)
        Me.LayCtrlRootGrp.AppearanceGroup.Options.UseFont = True
        Me.LayCtrlRootGrp.CustomizationFormText = "Root"
        Me.LayCtrlRootGrp.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayCtrlRootGrp.GroupBordersVisible = False
        Me.LayCtrlRootGrp.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup1})
        Me.LayCtrlRootGrp.Name = "BaseLayoutGroup"
        Me.LayCtrlRootGrp.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayCtrlRootGrp.Size = New System.Drawing.Size(748, 189)
        Me.LayCtrlRootGrp.TextVisible = False
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceGroup.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup1.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup1.AppearanceItemCaption.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup1.CaptionImageOptions.Image = CType(resources.GetObject("LayoutControlGroup1.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.LayoutControlGroup1.CaptionImageOptions.ImageIndex = 3
        Me.LayoutControlGroup1.CustomizationFormText = "Voucher Series"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlGroup2, Me.LayoutControlItem3, Me.EmptySpaceItem1, Me.LayoutControlItem13, Me.SimpleLabelItem3, Me.SimpleLabelItem4, Me.LayoutControlItem4, Me.SimpleLabelItem1, Me.SimpleLabelItem2, Me.LayoutControlItem10, Me.SimpleLabelItem7, Me.LayoutControlItem14, Me.LayoutControlItem9, Me.SimpleLabelItem13, Me.SimpleLabelItem6, Me.lblSeriesData, Me.LayitemcboSeriesMonth, Me.layItemdteSeriesDate, Me.EmptySpaceItem2})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(744, 185)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlGroup1.Text = "Voucher Series"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.chkCboEditFirmNo
        Me.LayoutControlItem1.CustomizationFormText = "Firm No"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(105, 0)
        Me.LayoutControlItem1.Name = "Firm No"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(160, 22)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ctxtSeriesCode
        Me.LayoutControlItem2.CustomizationFormText = "Series Code"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(105, 22)
        Me.LayoutControlItem2.Name = "Series Code"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(160, 22)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "DP Details"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem5})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(524, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(212, 153)
        Me.LayoutControlGroup2.Text = "DP Details"
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.grConFirmDetails
        Me.LayoutControlItem5.CustomizationFormText = "grConFirmDetails"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem5.Name = "grConFirmDetails"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(202, 124)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ctxtSeriesDesc
        Me.LayoutControlItem3.CustomizationFormText = "Description"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(105, 44)
        Me.LayoutControlItem3.Name = "Description"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(419, 22)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(265, 22)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(259, 22)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.cboSeriesTag
        Me.LayoutControlItem13.CustomizationFormText = "cboSeriesTag"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(105, 66)
        Me.LayoutControlItem13.Name = "cboSeriesTag"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(160, 22)
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextVisible = False
        '
        'SimpleLabelItem3
        '
        Me.SimpleLabelItem3.AllowHotTrack = False
        Me.SimpleLabelItem3.CustomizationFormText = "Series Description"
        Me.SimpleLabelItem3.Location = New System.Drawing.Point(0, 44)
        Me.SimpleLabelItem3.Name = "simpleLabelItem6"
        Me.SimpleLabelItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem3.Size = New System.Drawing.Size(105, 22)
        Me.SimpleLabelItem3.Text = "Description"
        Me.SimpleLabelItem3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem3.TextSize = New System.Drawing.Size(72, 14)
        '
        'SimpleLabelItem4
        '
        Me.SimpleLabelItem4.AllowHotTrack = False
        Me.SimpleLabelItem4.CustomizationFormText = "DP Name"
        Me.SimpleLabelItem4.Location = New System.Drawing.Point(265, 0)
        Me.SimpleLabelItem4.Name = "simpleLabelItem3"
        Me.SimpleLabelItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem4.Size = New System.Drawing.Size(102, 22)
        Me.SimpleLabelItem4.Text = "DP Name"
        Me.SimpleLabelItem4.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem4.TextSize = New System.Drawing.Size(81, 14)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.leBranch
        Me.LayoutControlItem4.CustomizationFormText = "Branch"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(367, 0)
        Me.LayoutControlItem4.Name = "Branch"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(157, 22)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'SimpleLabelItem1
        '
        Me.SimpleLabelItem1.AllowHotTrack = False
        Me.SimpleLabelItem1.CustomizationFormText = "DP Code"
        Me.SimpleLabelItem1.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem1.Name = "simpleLabelItem3"
        Me.SimpleLabelItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem1.Size = New System.Drawing.Size(105, 22)
        Me.SimpleLabelItem1.Text = "DP Code"
        Me.SimpleLabelItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem1.TextSize = New System.Drawing.Size(33, 14)
        '
        'SimpleLabelItem2
        '
        Me.SimpleLabelItem2.AllowHotTrack = False
        Me.SimpleLabelItem2.CustomizationFormText = "Series Code"
        Me.SimpleLabelItem2.Location = New System.Drawing.Point(0, 22)
        Me.SimpleLabelItem2.Name = "simpleLabelItem4"
        Me.SimpleLabelItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem2.Size = New System.Drawing.Size(105, 22)
        Me.SimpleLabelItem2.Text = "Series Code"
        Me.SimpleLabelItem2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem2.TextSize = New System.Drawing.Size(72, 14)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.GroupControl1
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 110)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(524, 43)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextVisible = False
        '
        'SimpleLabelItem7
        '
        Me.SimpleLabelItem7.AllowHotTrack = False
        Me.SimpleLabelItem7.CustomizationFormText = "Series Type"
        Me.SimpleLabelItem7.Location = New System.Drawing.Point(0, 88)
        Me.SimpleLabelItem7.Name = "LayoutControlItem11"
        Me.SimpleLabelItem7.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem7.Size = New System.Drawing.Size(105, 22)
        Me.SimpleLabelItem7.Text = "Series Type"
        Me.SimpleLabelItem7.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem7.TextSize = New System.Drawing.Size(69, 14)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.cboSeriesType
        Me.LayoutControlItem14.CustomizationFormText = "cboSeriesType"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(105, 88)
        Me.LayoutControlItem14.Name = "cboSeriesType"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(160, 22)
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.ntxtLastSeriesNo
        Me.LayoutControlItem9.CustomizationFormText = "ntxtLastSeriesNo"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(367, 66)
        Me.LayoutControlItem9.Name = "ntxtLastSeriesNo"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(157, 22)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextVisible = False
        '
        'SimpleLabelItem13
        '
        Me.SimpleLabelItem13.AllowHotTrack = False
        Me.SimpleLabelItem13.CustomizationFormText = "Last Series No"
        Me.SimpleLabelItem13.Location = New System.Drawing.Point(265, 66)
        Me.SimpleLabelItem13.Name = "simpleLabelItem5"
        Me.SimpleLabelItem13.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem13.Size = New System.Drawing.Size(102, 22)
        Me.SimpleLabelItem13.Text = "Last Series No"
        Me.SimpleLabelItem13.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem13.TextSize = New System.Drawing.Size(89, 14)
        '
        'SimpleLabelItem6
        '
        Me.SimpleLabelItem6.AllowHotTrack = False
        Me.SimpleLabelItem6.CustomizationFormText = "Series Month"
        Me.SimpleLabelItem6.Location = New System.Drawing.Point(0, 66)
        Me.SimpleLabelItem6.Name = "simpleLabelItem7"
        Me.SimpleLabelItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem6.Size = New System.Drawing.Size(105, 22)
        Me.SimpleLabelItem6.Text = "Series Month"
        Me.SimpleLabelItem6.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem6.TextSize = New System.Drawing.Size(63, 14)
        '
        'lblSeriesData
        '
        Me.lblSeriesData.AllowHotTrack = False
        Me.lblSeriesData.CustomizationFormText = "Series Data"
        Me.lblSeriesData.Location = New System.Drawing.Point(265, 88)
        Me.lblSeriesData.Name = "lblSeriesData"
        Me.lblSeriesData.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblSeriesData.Size = New System.Drawing.Size(102, 22)
        Me.lblSeriesData.Text = "Series Data"
        Me.lblSeriesData.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblSeriesData.TextSize = New System.Drawing.Size(81, 14)
        '
        'LayitemcboSeriesMonth
        '
        Me.LayitemcboSeriesMonth.Control = Me.cboSeriesMonth
        Me.LayitemcboSeriesMonth.CustomizationFormText = "cboSeriesMonth"
        Me.LayitemcboSeriesMonth.Location = New System.Drawing.Point(367, 88)
        Me.LayitemcboSeriesMonth.Name = "LayitemcboSeriesMonth"
        Me.LayitemcboSeriesMonth.Size = New System.Drawing.Size(77, 22)
        Me.LayitemcboSeriesMonth.TextSize = New System.Drawing.Size(0, 0)
        Me.LayitemcboSeriesMonth.TextVisible = False
        '
        'layItemdteSeriesDate
        '
        Me.layItemdteSeriesDate.Control = Me.dteSeriesDate
        Me.layItemdteSeriesDate.CustomizationFormText = "dteSeriesDate"
        Me.layItemdteSeriesDate.Location = New System.Drawing.Point(444, 88)
        Me.layItemdteSeriesDate.Name = "layItemdteSeriesDate"
        Me.layItemdteSeriesDate.Size = New System.Drawing.Size(68, 22)
        Me.layItemdteSeriesDate.TextSize = New System.Drawing.Size(0, 0)
        Me.layItemdteSeriesDate.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(512, 88)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(12, 22)
        Me.EmptySpaceItem2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'grconDPDetails
        '
        Me.grconDPDetails.Location = New System.Drawing.Point(595, 60)
        Me.grconDPDetails.MainView = Me.GridView1
        Me.grconDPDetails.Name = "grconDPDetails"
        Me.grconDPDetails.Size = New System.Drawing.Size(252, 228)
        Me.grconDPDetails.TabIndex = 10
        Me.grconDPDetails.TabStop = False
        Me.grconDPDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.grconDPDetails
        Me.GridView1.Name = "GridView1"
        '
        'FrmCDSLVoucherSeriesMast
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 11.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(752, 366)
        Me.MaximumSize = New System.Drawing.Size(836, 535)
        Me.Name = "FrmCDSLVoucherSeriesMast"
        Me.Text = "Voucher Series Master"
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainPanel.ResumeLayout(False)
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayCtrlBranch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayCtrlBranch.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.chkCorrelateVoucher.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leBank.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtLastSeriesNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteSeriesDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteSeriesDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leBranch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConFirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwFirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtSeriesDesc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtSeriesCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCboEditFirmNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSeriesTag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSeriesMonth.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboSeriesType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayCtrlRootGrp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblSeriesData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayitemcboSeriesMonth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layItemdteSeriesDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconDPDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
