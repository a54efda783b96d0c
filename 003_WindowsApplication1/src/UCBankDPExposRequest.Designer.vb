Partial Class UCBankDPExposRequest
    Inherits WindowsApplication1.UCRequestModuleBase

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UCBankDPExposRequest))
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepositoryItemImageComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.RepositoryItemTextEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepositoryItemTextEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepositoryItemTextEdit4 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.repChkDefault = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.repLookupBank = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.reptxtAcNo = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.repcboAcType = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.reptxtMicrCode = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.reptxtIFscCode = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.reptxtRTGSName = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl()
        Me.grConDpDetail = New DevExpress.XtraGrid.GridControl()
        Me.grVwDpDetail = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colDefaultDp = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.chkDefault = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.colDPCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.reptxtDpID = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.colDPName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.reptxtbenficiaryNm = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.colDpId = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDeleteFlag = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repChkDelete = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.chkStatOfTran = New DevExpress.XtraEditors.CheckEdit()
        Me.chkStatOfHold = New DevExpress.XtraEditors.CheckEdit()
        Me.chkDpClMast = New DevExpress.XtraEditors.CheckEdit()
        Me.imageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.TabbedControlGroup2 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.LayoutControl3 = New DevExpress.XtraLayout.LayoutControl()
        Me.ctxtCurrencyDesc = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtCurrencyCode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtEquityDesc = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtEquityCode = New DevExpress.XtraEditors.TextEdit()
        Me.chkHigMul = New DevExpress.XtraEditors.CheckEdit()
        Me.chkMargPlus = New DevExpress.XtraEditors.CheckEdit()
        Me.chkPTSTClient = New DevExpress.XtraEditors.CheckEdit()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.TabbedControlGroup3 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup6 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.pnlTop = New DevExpress.XtraEditors.PanelControl()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grConBankDetailDp = New DevExpress.XtraGrid.GridControl()
        Me.grVwBankDetailDp = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grConBankDetail = New DevExpress.XtraGrid.GridControl()
        Me.grVwBankDetail = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colTradingDp = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDefaultBank = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colBkName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colBkBranchCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colACNo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colACType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colMicrCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colIFSCCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colRTGSName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colBankName = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.leUpdateMode = New DevExpress.XtraEditors.LookUpEdit()
        Me.chkBkPassbk = New DevExpress.XtraEditors.CheckEdit()
        Me.chkBkStatement = New DevExpress.XtraEditors.CheckEdit()
        Me.chkCancelChq = New DevExpress.XtraEditors.CheckEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.TabbedControlGroup1 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleSeparator1 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemImageComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repChkDefault, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repLookupBank, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reptxtAcNo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repcboAcType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reptxtMicrCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reptxtIFscCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reptxtRTGSName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl2.SuspendLayout()
        CType(Me.grConDpDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwDpDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkDefault, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reptxtDpID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.reptxtbenficiaryNm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repChkDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkStatOfTran.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkStatOfHold.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkDpClMast.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.LayoutControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl3.SuspendLayout()
        CType(Me.ctxtCurrencyDesc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCurrencyCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtEquityDesc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtEquityCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkHigMul.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkMargPlus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkPTSTClient.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTop.SuspendLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.grConBankDetailDp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwBankDetailDp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConBankDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwBankDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leUpdateMode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkBkPassbk.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkBkStatement.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCancelChq.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Caption = ""
        Me.RepositoryItemCheckEdit1.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.RepositoryItemCheckEdit1.Name = ""
        Me.RepositoryItemCheckEdit1.NullStyle = CType(0, DevExpress.XtraEditors.Controls.StyleIndeterminate)
        Me.RepositoryItemCheckEdit1.ValueChecked = ""
        Me.RepositoryItemCheckEdit1.ValueGrayed = ""
        Me.RepositoryItemCheckEdit1.ValueUnchecked = ""
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.MaxLength = 25
        Me.RepositoryItemTextEdit1.Name = ""
        '
        'RepositoryItemImageComboBox1
        '
        Me.RepositoryItemImageComboBox1.AppearanceDropDown.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RepositoryItemImageComboBox1.AppearanceDropDown.Options.UseFont = True
        Me.RepositoryItemImageComboBox1.AutoHeight = False
        Me.RepositoryItemImageComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.RepositoryItemImageComboBox1.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.RepositoryItemImageComboBox1.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("", CType(10, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("", CType(11, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("", CType(12, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("", "", -1)})
        Me.RepositoryItemImageComboBox1.Name = ""
        '
        'RepositoryItemTextEdit2
        '
        Me.RepositoryItemTextEdit2.AutoHeight = False
        Me.RepositoryItemTextEdit2.MaxLength = 9
        Me.RepositoryItemTextEdit2.Name = ""
        '
        'RepositoryItemTextEdit3
        '
        Me.RepositoryItemTextEdit3.AutoHeight = False
        Me.RepositoryItemTextEdit3.MaxLength = 11
        Me.RepositoryItemTextEdit3.Name = ""
        '
        'RepositoryItemTextEdit4
        '
        Me.RepositoryItemTextEdit4.AutoHeight = False
        Me.RepositoryItemTextEdit4.MaxLength = 70
        Me.RepositoryItemTextEdit4.Name = ""
        '
        'repChkDefault
        '
        Me.repChkDefault.AutoHeight = False
        Me.repChkDefault.Caption = ""
        Me.repChkDefault.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.repChkDefault.Name = ""
        Me.repChkDefault.NullStyle = CType(0, DevExpress.XtraEditors.Controls.StyleIndeterminate)
        Me.repChkDefault.ValueChecked = ""
        Me.repChkDefault.ValueGrayed = ""
        Me.repChkDefault.ValueUnchecked = ""
        '
        'repLookupBank
        '
        Me.repLookupBank.AppearanceDropDown.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.repLookupBank.AppearanceDropDown.Options.UseFont = True
        Me.repLookupBank.AppearanceDropDownHeader.Font = New System.Drawing.Font("", 7.8!)
        Me.repLookupBank.AppearanceDropDownHeader.Options.UseFont = True
        Me.repLookupBank.AutoHeight = False
        Me.repLookupBank.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.repLookupBank.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.repLookupBank.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("", "", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("", ""), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("", "", 20, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.Default)})
        Me.repLookupBank.DisplayMember = ""
        Me.repLookupBank.Name = ""
        Me.repLookupBank.NullText = ""
        Me.repLookupBank.ValueMember = ""
        '
        'reptxtAcNo
        '
        Me.reptxtAcNo.AutoHeight = False
        Me.reptxtAcNo.MaxLength = 25
        Me.reptxtAcNo.Name = ""
        '
        'repcboAcType
        '
        Me.repcboAcType.AppearanceDropDown.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.repcboAcType.AppearanceDropDown.Options.UseFont = True
        Me.repcboAcType.AutoHeight = False
        Me.repcboAcType.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.repcboAcType.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.repcboAcType.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("", CType(1, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("", CType(2, Short), -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("", CType(3, Short), -1)})
        Me.repcboAcType.Name = ""
        '
        'reptxtMicrCode
        '
        Me.reptxtMicrCode.AutoHeight = False
        Me.reptxtMicrCode.MaxLength = 9
        Me.reptxtMicrCode.Name = ""
        '
        'reptxtIFscCode
        '
        Me.reptxtIFscCode.AutoHeight = False
        Me.reptxtIFscCode.MaxLength = 11
        Me.reptxtIFscCode.Name = ""
        '
        'reptxtRTGSName
        '
        Me.reptxtRTGSName.AutoHeight = False
        Me.reptxtRTGSName.MaxLength = 70
        Me.reptxtRTGSName.Name = ""
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.PanelControl3)
        Me.PanelControl1.Controls.Add(Me.PanelControl2)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(0, 320)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PanelControl1.Name = ""
        Me.PanelControl1.Size = New System.Drawing.Size(971, 247)
        Me.PanelControl1.TabIndex = 1
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.LayoutControl2)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl3.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PanelControl3.Name = ""
        Me.PanelControl3.Size = New System.Drawing.Size(796, 243)
        Me.PanelControl3.TabIndex = 1
        '
        'LayoutControl2
        '
        Me.LayoutControl2.Controls.Add(Me.grConDpDetail)
        Me.LayoutControl2.Controls.Add(Me.chkStatOfTran)
        Me.LayoutControl2.Controls.Add(Me.chkStatOfHold)
        Me.LayoutControl2.Controls.Add(Me.chkDpClMast)
        Me.LayoutControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl2.Images = Me.imageCollection1
        Me.LayoutControl2.Location = New System.Drawing.Point(2, 2)
        Me.LayoutControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LayoutControl2.Name = ""
        Me.LayoutControl2.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(978, 114, 250, 350)
        Me.LayoutControl2.OptionsFocus.AllowFocusTabbedGroups = False
        Me.LayoutControl2.Root = Me.LayoutControlGroup2
        Me.LayoutControl2.Size = New System.Drawing.Size(792, 239)
        Me.LayoutControl2.TabIndex = 0
        Me.LayoutControl2.Text = ""
        '
        'grConDpDetail
        '
        Me.grConDpDetail.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConDpDetail.Location = New System.Drawing.Point(9, 57)
        Me.grConDpDetail.MainView = Me.grVwDpDetail
        Me.grConDpDetail.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConDpDetail.Name = ""
        Me.grConDpDetail.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.chkDefault, Me.repChkDelete, Me.reptxtDpID, Me.reptxtbenficiaryNm})
        Me.grConDpDetail.Size = New System.Drawing.Size(774, 173)
        Me.grConDpDetail.TabIndex = 3
        Me.grConDpDetail.Tag = ""
        Me.grConDpDetail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwDpDetail})
        '
        'grVwDpDetail
        '
        Me.grVwDpDetail.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colDefaultDp, Me.colDPCode, Me.colDPName, Me.colDpId, Me.colDeleteFlag, Me.GridColumn11})
        Me.grVwDpDetail.GridControl = Me.grConDpDetail
        Me.grVwDpDetail.Name = ""
        Me.grVwDpDetail.OptionsCustomization.AllowSort = False
        Me.grVwDpDetail.OptionsView.ShowGroupPanel = False
        '
        'colDefaultDp
        '
        Me.colDefaultDp.AppearanceHeader.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colDefaultDp.AppearanceHeader.Options.UseFont = True
        Me.colDefaultDp.AppearanceHeader.Options.UseTextOptions = True
        Me.colDefaultDp.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colDefaultDp.Caption = ""
        Me.colDefaultDp.ColumnEdit = Me.chkDefault
        Me.colDefaultDp.FieldName = ""
        Me.colDefaultDp.Name = ""
        Me.colDefaultDp.Visible = True
        Me.colDefaultDp.VisibleIndex = 0
        Me.colDefaultDp.Width = 85
        '
        'chkDefault
        '
        Me.chkDefault.AutoHeight = False
        Me.chkDefault.Caption = ""
        Me.chkDefault.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.chkDefault.Name = ""
        Me.chkDefault.NullStyle = CType(0, DevExpress.XtraEditors.Controls.StyleIndeterminate)
        Me.chkDefault.ValueChecked = ""
        Me.chkDefault.ValueGrayed = ""
        Me.chkDefault.ValueUnchecked = ""
        '
        'colDPCode
        '
        Me.colDPCode.AppearanceHeader.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colDPCode.AppearanceHeader.Options.UseFont = True
        Me.colDPCode.AppearanceHeader.Options.UseTextOptions = True
        Me.colDPCode.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colDPCode.Caption = ""
        Me.colDPCode.ColumnEdit = Me.reptxtDpID
        Me.colDPCode.FieldName = ""
        Me.colDPCode.Name = ""
        Me.colDPCode.Visible = True
        Me.colDPCode.VisibleIndex = 3
        Me.colDPCode.Width = 187
        '
        'reptxtDpID
        '
        Me.reptxtDpID.AutoHeight = False
        Me.reptxtDpID.MaxLength = 8
        Me.reptxtDpID.Name = ""
        '
        'colDPName
        '
        Me.colDPName.AppearanceHeader.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colDPName.AppearanceHeader.Options.UseFont = True
        Me.colDPName.AppearanceHeader.Options.UseTextOptions = True
        Me.colDPName.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colDPName.Caption = ""
        Me.colDPName.ColumnEdit = Me.reptxtbenficiaryNm
        Me.colDPName.FieldName = ""
        Me.colDPName.MinWidth = 30
        Me.colDPName.Name = ""
        Me.colDPName.Visible = True
        Me.colDPName.VisibleIndex = 1
        Me.colDPName.Width = 112
        '
        'reptxtbenficiaryNm
        '
        Me.reptxtbenficiaryNm.AutoHeight = False
        Me.reptxtbenficiaryNm.MaxLength = 30
        Me.reptxtbenficiaryNm.Name = ""
        '
        'colDpId
        '
        Me.colDpId.AppearanceHeader.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colDpId.AppearanceHeader.Options.UseFont = True
        Me.colDpId.AppearanceHeader.Options.UseTextOptions = True
        Me.colDpId.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colDpId.Caption = ""
        Me.colDpId.ColumnEdit = Me.reptxtDpID
        Me.colDpId.FieldName = ""
        Me.colDpId.Name = ""
        Me.colDpId.Visible = True
        Me.colDpId.VisibleIndex = 4
        Me.colDpId.Width = 157
        '
        'colDeleteFlag
        '
        Me.colDeleteFlag.AppearanceHeader.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Bold)
        Me.colDeleteFlag.AppearanceHeader.Options.UseFont = True
        Me.colDeleteFlag.AppearanceHeader.Options.UseTextOptions = True
        Me.colDeleteFlag.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colDeleteFlag.Caption = ""
        Me.colDeleteFlag.ColumnEdit = Me.repChkDelete
        Me.colDeleteFlag.FieldName = ""
        Me.colDeleteFlag.Name = ""
        Me.colDeleteFlag.Visible = True
        Me.colDeleteFlag.VisibleIndex = 2
        Me.colDeleteFlag.Width = 91
        '
        'repChkDelete
        '
        Me.repChkDelete.AutoHeight = False
        Me.repChkDelete.Caption = ""
        Me.repChkDelete.Name = ""
        Me.repChkDelete.NullStyle = CType(0, DevExpress.XtraEditors.Controls.StyleIndeterminate)
        Me.repChkDelete.ValueChecked = ""
        Me.repChkDelete.ValueGrayed = ""
        Me.repChkDelete.ValueUnchecked = ""
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = ""
        Me.GridColumn11.FieldName = ""
        Me.GridColumn11.Name = ""
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 5
        '
        'chkStatOfTran
        '
        Me.chkStatOfTran.Location = New System.Drawing.Point(483, 34)
        Me.chkStatOfTran.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkStatOfTran.Name = ""
        Me.chkStatOfTran.Properties.Appearance.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkStatOfTran.Properties.Appearance.Options.UseFont = True
        Me.chkStatOfTran.Properties.Caption = ""
        Me.chkStatOfTran.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkStatOfTran.Properties.NullStyle = CType(0, DevExpress.XtraEditors.Controls.StyleIndeterminate)
        Me.chkStatOfTran.Properties.ValueChecked = ""
        Me.chkStatOfTran.Properties.ValueGrayed = ""
        Me.chkStatOfTran.Properties.ValueUnchecked = ""
        Me.chkStatOfTran.Size = New System.Drawing.Size(300, 19)
        Me.chkStatOfTran.StyleController = Me.LayoutControl2
        Me.chkStatOfTran.TabIndex = 2
        Me.chkStatOfTran.Tag = ""
        '
        'chkStatOfHold
        '
        Me.chkStatOfHold.Location = New System.Drawing.Point(227, 34)
        Me.chkStatOfHold.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkStatOfHold.Name = ""
        Me.chkStatOfHold.Properties.Appearance.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkStatOfHold.Properties.Appearance.Options.UseFont = True
        Me.chkStatOfHold.Properties.Caption = ""
        Me.chkStatOfHold.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkStatOfHold.Properties.NullStyle = CType(0, DevExpress.XtraEditors.Controls.StyleIndeterminate)
        Me.chkStatOfHold.Properties.ValueChecked = ""
        Me.chkStatOfHold.Properties.ValueGrayed = ""
        Me.chkStatOfHold.Properties.ValueUnchecked = ""
        Me.chkStatOfHold.Size = New System.Drawing.Size(252, 19)
        Me.chkStatOfHold.StyleController = Me.LayoutControl2
        Me.chkStatOfHold.TabIndex = 1
        Me.chkStatOfHold.Tag = ""
        '
        'chkDpClMast
        '
        Me.chkDpClMast.Location = New System.Drawing.Point(26, 34)
        Me.chkDpClMast.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkDpClMast.Name = ""
        Me.chkDpClMast.Properties.Appearance.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDpClMast.Properties.Appearance.Options.UseFont = True
        Me.chkDpClMast.Properties.Caption = ""
        Me.chkDpClMast.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkDpClMast.Properties.NullStyle = CType(0, DevExpress.XtraEditors.Controls.StyleIndeterminate)
        Me.chkDpClMast.Properties.ValueChecked = ""
        Me.chkDpClMast.Properties.ValueGrayed = ""
        Me.chkDpClMast.Properties.ValueUnchecked = ""
        Me.chkDpClMast.Size = New System.Drawing.Size(197, 19)
        Me.chkDpClMast.StyleController = Me.LayoutControl2
        Me.chkDpClMast.TabIndex = 0
        Me.chkDpClMast.Tag = ""
        '
        'imageCollection1
        '
        Me.imageCollection1.ImageStream = CType(resources.GetObject(""), DevExpress.Utils.ImageCollectionStreamer)
        Me.imageCollection1.Images.SetKeyName(5, "")
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = ""
        Me.LayoutControlGroup2.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.TabbedControlGroup2})
        Me.LayoutControlGroup2.Name = ""
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(792, 239)
        Me.LayoutControlGroup2.TextVisible = False
        '
        'TabbedControlGroup2
        '
        Me.TabbedControlGroup2.CustomizationFormText = ""
        Me.TabbedControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.TabbedControlGroup2.Name = ""
        Me.TabbedControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.TabbedControlGroup2.SelectedTabPage = Me.LayoutControlGroup5
        Me.TabbedControlGroup2.Size = New System.Drawing.Size(788, 235)
        Me.TabbedControlGroup2.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup5})
        '
        'LayoutControlGroup5
        '
        Me.LayoutControlGroup5.AppearanceTabPage.Header.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup5.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup5.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup5.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.LayoutControlGroup5.CaptionImageOptions.Image = CType(resources.GetObject(""), System.Drawing.Image)
        Me.LayoutControlGroup5.CaptionImageOptions.ImageIndex = 3
        Me.LayoutControlGroup5.CustomizationFormText = ""
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem11, Me.EmptySpaceItem5})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup5.Name = ""
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(778, 200)
        Me.LayoutControlGroup5.Text = ""
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.chkStatOfHold
        Me.LayoutControlItem5.CustomizationFormText = ""
        Me.LayoutControlItem5.Location = New System.Drawing.Point(218, 0)
        Me.LayoutControlItem5.Name = ""
        Me.LayoutControlItem5.Size = New System.Drawing.Size(256, 23)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.chkStatOfTran
        Me.LayoutControlItem6.CustomizationFormText = ""
        Me.LayoutControlItem6.Location = New System.Drawing.Point(474, 0)
        Me.LayoutControlItem6.Name = ""
        Me.LayoutControlItem6.Size = New System.Drawing.Size(304, 23)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.chkDpClMast
        Me.LayoutControlItem7.CustomizationFormText = ""
        Me.LayoutControlItem7.Location = New System.Drawing.Point(17, 0)
        Me.LayoutControlItem7.Name = ""
        Me.LayoutControlItem7.Size = New System.Drawing.Size(201, 23)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.grConDpDetail
        Me.LayoutControlItem11.CustomizationFormText = ""
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 23)
        Me.LayoutControlItem11.Name = ""
        Me.LayoutControlItem11.Size = New System.Drawing.Size(778, 177)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextVisible = False
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.AllowHotTrack = False
        Me.EmptySpaceItem5.CustomizationFormText = ""
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(0, 0)
        Me.EmptySpaceItem5.Name = ""
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(17, 23)
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.LayoutControl3)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl2.Location = New System.Drawing.Point(798, 2)
        Me.PanelControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PanelControl2.Name = ""
        Me.PanelControl2.Size = New System.Drawing.Size(171, 243)
        Me.PanelControl2.TabIndex = 0
        '
        'LayoutControl3
        '
        Me.LayoutControl3.Controls.Add(Me.ctxtCurrencyDesc)
        Me.LayoutControl3.Controls.Add(Me.ctxtCurrencyCode)
        Me.LayoutControl3.Controls.Add(Me.ctxtEquityDesc)
        Me.LayoutControl3.Controls.Add(Me.ctxtEquityCode)
        Me.LayoutControl3.Controls.Add(Me.chkHigMul)
        Me.LayoutControl3.Controls.Add(Me.chkMargPlus)
        Me.LayoutControl3.Controls.Add(Me.chkPTSTClient)
        Me.LayoutControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl3.Images = Me.imageCollection1
        Me.LayoutControl3.Location = New System.Drawing.Point(2, 2)
        Me.LayoutControl3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LayoutControl3.Name = ""
        Me.LayoutControl3.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(925, 220, 250, 350)
        Me.LayoutControl3.OptionsFocus.AllowFocusTabbedGroups = False
        Me.LayoutControl3.Root = Me.LayoutControlGroup3
        Me.LayoutControl3.Size = New System.Drawing.Size(167, 239)
        Me.LayoutControl3.TabIndex = 0
        Me.LayoutControl3.Text = ""
        '
        'ctxtCurrencyDesc
        '
        Me.ctxtCurrencyDesc.Location = New System.Drawing.Point(85, 175)
        Me.ctxtCurrencyDesc.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtCurrencyDesc.Name = ""
        Me.ctxtCurrencyDesc.Size = New System.Drawing.Size(73, 20)
        Me.ctxtCurrencyDesc.StyleController = Me.LayoutControl3
        Me.ctxtCurrencyDesc.TabIndex = 6
        '
        'ctxtCurrencyCode
        '
        Me.ctxtCurrencyCode.Location = New System.Drawing.Point(85, 151)
        Me.ctxtCurrencyCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtCurrencyCode.Name = ""
        Me.ctxtCurrencyCode.Size = New System.Drawing.Size(73, 20)
        Me.ctxtCurrencyCode.StyleController = Me.LayoutControl3
        Me.ctxtCurrencyCode.TabIndex = 5
        '
        'ctxtEquityDesc
        '
        Me.ctxtEquityDesc.Location = New System.Drawing.Point(85, 127)
        Me.ctxtEquityDesc.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtEquityDesc.Name = ""
        Me.ctxtEquityDesc.Size = New System.Drawing.Size(73, 20)
        Me.ctxtEquityDesc.StyleController = Me.LayoutControl3
        Me.ctxtEquityDesc.TabIndex = 4
        '
        'ctxtEquityCode
        '
        Me.ctxtEquityCode.Location = New System.Drawing.Point(85, 103)
        Me.ctxtEquityCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtEquityCode.Name = ""
        Me.ctxtEquityCode.Size = New System.Drawing.Size(73, 20)
        Me.ctxtEquityCode.StyleController = Me.LayoutControl3
        Me.ctxtEquityCode.TabIndex = 3
        '
        'chkHigMul
        '
        Me.chkHigMul.Location = New System.Drawing.Point(9, 34)
        Me.chkHigMul.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkHigMul.Name = ""
        Me.chkHigMul.Properties.Appearance.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkHigMul.Properties.Appearance.Options.UseFont = True
        Me.chkHigMul.Properties.Caption = ""
        Me.chkHigMul.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkHigMul.Properties.NullStyle = CType(0, DevExpress.XtraEditors.Controls.StyleIndeterminate)
        Me.chkHigMul.Properties.ValueChecked = CType(1, Short)
        Me.chkHigMul.Properties.ValueGrayed = CType(0, Short)
        Me.chkHigMul.Properties.ValueUnchecked = CType(0, Short)
        Me.chkHigMul.Size = New System.Drawing.Size(149, 19)
        Me.chkHigMul.StyleController = Me.LayoutControl3
        Me.chkHigMul.TabIndex = 0
        Me.chkHigMul.Tag = ""
        '
        'chkMargPlus
        '
        Me.chkMargPlus.Location = New System.Drawing.Point(9, 57)
        Me.chkMargPlus.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkMargPlus.Name = ""
        Me.chkMargPlus.Properties.Appearance.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMargPlus.Properties.Appearance.Options.UseFont = True
        Me.chkMargPlus.Properties.Caption = ""
        Me.chkMargPlus.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkMargPlus.Properties.NullStyle = CType(0, DevExpress.XtraEditors.Controls.StyleIndeterminate)
        Me.chkMargPlus.Properties.ValueChecked = CType(1, Short)
        Me.chkMargPlus.Properties.ValueGrayed = CType(0, Short)
        Me.chkMargPlus.Properties.ValueUnchecked = CType(0, Short)
        Me.chkMargPlus.Size = New System.Drawing.Size(149, 19)
        Me.chkMargPlus.StyleController = Me.LayoutControl3
        Me.chkMargPlus.TabIndex = 1
        Me.chkMargPlus.Tag = ""
        '
        'chkPTSTClient
        '
        Me.chkPTSTClient.Location = New System.Drawing.Point(9, 80)
        Me.chkPTSTClient.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkPTSTClient.Name = ""
        Me.chkPTSTClient.Properties.Appearance.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPTSTClient.Properties.Appearance.Options.UseFont = True
        Me.chkPTSTClient.Properties.Caption = ""
        Me.chkPTSTClient.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkPTSTClient.Properties.NullStyle = CType(0, DevExpress.XtraEditors.Controls.StyleIndeterminate)
        Me.chkPTSTClient.Properties.ValueChecked = CType(1, Short)
        Me.chkPTSTClient.Properties.ValueGrayed = CType(0, Short)
        Me.chkPTSTClient.Properties.ValueUnchecked = CType(0, Short)
        Me.chkPTSTClient.Size = New System.Drawing.Size(149, 19)
        Me.chkPTSTClient.StyleController = Me.LayoutControl3
        Me.chkPTSTClient.TabIndex = 2
        Me.chkPTSTClient.Tag = ""
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CustomizationFormText = ""
        Me.LayoutControlGroup3.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup3.GroupBordersVisible = False
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.TabbedControlGroup3})
        Me.LayoutControlGroup3.Name = ""
        Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(167, 239)
        Me.LayoutControlGroup3.TextVisible = False
        '
        'TabbedControlGroup3
        '
        Me.TabbedControlGroup3.CustomizationFormText = ""
        Me.TabbedControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.TabbedControlGroup3.Name = ""
        Me.TabbedControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.TabbedControlGroup3.SelectedTabPage = Me.LayoutControlGroup6
        Me.TabbedControlGroup3.Size = New System.Drawing.Size(163, 235)
        Me.TabbedControlGroup3.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup6})
        '
        'LayoutControlGroup6
        '
        Me.LayoutControlGroup6.AppearanceTabPage.Header.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup6.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup6.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup6.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.LayoutControlGroup6.CaptionImageOptions.Image = CType(resources.GetObject(""), System.Drawing.Image)
        Me.LayoutControlGroup6.CaptionImageOptions.ImageIndex = 3
        Me.LayoutControlGroup6.CustomizationFormText = ""
        Me.LayoutControlGroup6.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem8, Me.LayoutControlItem9, Me.LayoutControlItem10, Me.LayoutControlItem12, Me.LayoutControlItem13, Me.LayoutControlItem14, Me.LayoutControlItem15})
        Me.LayoutControlGroup6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup6.Name = ""
        Me.LayoutControlGroup6.Size = New System.Drawing.Size(153, 200)
        Me.LayoutControlGroup6.Text = ""
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.chkHigMul
        Me.LayoutControlItem8.CustomizationFormText = ""
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem8.Name = ""
        Me.LayoutControlItem8.Size = New System.Drawing.Size(153, 23)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.chkMargPlus
        Me.LayoutControlItem9.CustomizationFormText = ""
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 23)
        Me.LayoutControlItem9.Name = ""
        Me.LayoutControlItem9.Size = New System.Drawing.Size(153, 23)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.chkPTSTClient
        Me.LayoutControlItem10.CustomizationFormText = ""
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 46)
        Me.LayoutControlItem10.Name = ""
        Me.LayoutControlItem10.Size = New System.Drawing.Size(153, 23)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.AppearanceItemCaption.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem12.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem12.Control = Me.ctxtEquityCode
        Me.LayoutControlItem12.CustomizationFormText = ""
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 69)
        Me.LayoutControlItem12.Name = ""
        Me.LayoutControlItem12.Size = New System.Drawing.Size(153, 24)
        Me.LayoutControlItem12.Text = ""
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(73, 14)
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.AppearanceItemCaption.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem13.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem13.Control = Me.ctxtEquityDesc
        Me.LayoutControlItem13.CustomizationFormText = ""
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 93)
        Me.LayoutControlItem13.Name = ""
        Me.LayoutControlItem13.Size = New System.Drawing.Size(153, 24)
        Me.LayoutControlItem13.Text = ""
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(73, 14)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.AppearanceItemCaption.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem14.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem14.Control = Me.ctxtCurrencyCode
        Me.LayoutControlItem14.CustomizationFormText = ""
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 117)
        Me.LayoutControlItem14.Name = ""
        Me.LayoutControlItem14.Size = New System.Drawing.Size(153, 24)
        Me.LayoutControlItem14.Text = ""
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(73, 14)
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.AppearanceItemCaption.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem15.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem15.Control = Me.ctxtCurrencyDesc
        Me.LayoutControlItem15.CustomizationFormText = ""
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 141)
        Me.LayoutControlItem15.Name = ""
        Me.LayoutControlItem15.Size = New System.Drawing.Size(153, 59)
        Me.LayoutControlItem15.Text = ""
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(73, 14)
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.LayoutControl1)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlTop.Name = ""
        Me.pnlTop.Size = New System.Drawing.Size(971, 320)
        Me.pnlTop.TabIndex = 4
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.Label3)
        Me.LayoutControl1.Controls.Add(Me.Label1)
        Me.LayoutControl1.Controls.Add(Me.grConBankDetailDp)
        Me.LayoutControl1.Controls.Add(Me.grConBankDetail)
        Me.LayoutControl1.Controls.Add(Me.leUpdateMode)
        Me.LayoutControl1.Controls.Add(Me.chkBkPassbk)
        Me.LayoutControl1.Controls.Add(Me.chkBkStatement)
        Me.LayoutControl1.Controls.Add(Me.chkCancelChq)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(2, 2)
        Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LayoutControl1.Name = ""
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(495, 355, 250, 350)
        Me.LayoutControl1.OptionsFocus.AllowFocusTabbedGroups = False
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(967, 316)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = ""
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(9, 227)
        Me.Label3.Name = ""
        Me.Label3.Size = New System.Drawing.Size(472, 20)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = ""
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 58)
        Me.Label1.Name = ""
        Me.Label1.Size = New System.Drawing.Size(472, 24)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = ""
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grConBankDetailDp
        '
        Me.grConBankDetailDp.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConBankDetailDp.Location = New System.Drawing.Point(9, 251)
        Me.grConBankDetailDp.MainView = Me.grVwBankDetailDp
        Me.grConBankDetailDp.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConBankDetailDp.Name = ""
        Me.grConBankDetailDp.Size = New System.Drawing.Size(949, 56)
        Me.grConBankDetailDp.TabIndex = 4
        Me.grConBankDetailDp.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwBankDetailDp})
        '
        'grVwBankDetailDp
        '
        Me.grVwBankDetailDp.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn10, Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn8, Me.GridColumn9})
        Me.grVwBankDetailDp.FocusRectStyle = CType(3, DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle)
        Me.grVwBankDetailDp.GridControl = Me.grConBankDetailDp
        Me.grVwBankDetailDp.Name = ""
        Me.grVwBankDetailDp.OptionsCustomization.AllowSort = False
        Me.grVwBankDetailDp.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.grVwBankDetailDp.OptionsSelection.EnableAppearanceHideSelection = False
        Me.grVwBankDetailDp.OptionsSelection.InvertSelection = True
        Me.grVwBankDetailDp.OptionsView.ShowGroupPanel = False
        '
        'GridColumn10
        '
        Me.GridColumn10.AppearanceHeader.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Bold)
        Me.GridColumn10.AppearanceHeader.Options.UseFont = True
        Me.GridColumn10.Caption = ""
        Me.GridColumn10.FieldName = ""
        Me.GridColumn10.Name = ""
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 0
        Me.GridColumn10.Width = 64
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceHeader.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn1.AppearanceHeader.Options.UseFont = True
        Me.GridColumn1.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn1.Caption = ""
        Me.GridColumn1.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.GridColumn1.FieldName = ""
        Me.GridColumn1.Name = ""
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 1
        Me.GridColumn1.Width = 66
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceHeader.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn2.AppearanceHeader.Options.UseFont = True
        Me.GridColumn2.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn2.Caption = ""
        Me.GridColumn2.FieldName = ""
        Me.GridColumn2.Name = ""
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 2
        Me.GridColumn2.Width = 174
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceHeader.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn3.AppearanceHeader.Options.UseFont = True
        Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.Caption = ""
        Me.GridColumn3.FieldName = ""
        Me.GridColumn3.Name = ""
        Me.GridColumn3.Width = 80
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceHeader.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn4.AppearanceHeader.Options.UseFont = True
        Me.GridColumn4.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn4.Caption = ""
        Me.GridColumn4.ColumnEdit = Me.RepositoryItemTextEdit1
        Me.GridColumn4.FieldName = ""
        Me.GridColumn4.Name = ""
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 3
        Me.GridColumn4.Width = 86
        '
        'GridColumn5
        '
        Me.GridColumn5.AppearanceCell.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn5.AppearanceCell.Options.UseFont = True
        Me.GridColumn5.AppearanceHeader.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn5.AppearanceHeader.Options.UseFont = True
        Me.GridColumn5.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn5.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn5.Caption = ""
        Me.GridColumn5.ColumnEdit = Me.RepositoryItemImageComboBox1
        Me.GridColumn5.FieldName = ""
        Me.GridColumn5.Name = ""
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 4
        Me.GridColumn5.Width = 92
        '
        'GridColumn6
        '
        Me.GridColumn6.AppearanceHeader.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn6.AppearanceHeader.Options.UseFont = True
        Me.GridColumn6.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn6.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn6.Caption = ""
        Me.GridColumn6.ColumnEdit = Me.RepositoryItemTextEdit2
        Me.GridColumn6.FieldName = ""
        Me.GridColumn6.Name = ""
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 5
        Me.GridColumn6.Width = 125
        '
        'GridColumn7
        '
        Me.GridColumn7.AppearanceHeader.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn7.AppearanceHeader.Options.UseFont = True
        Me.GridColumn7.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn7.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn7.Caption = ""
        Me.GridColumn7.ColumnEdit = Me.RepositoryItemTextEdit3
        Me.GridColumn7.FieldName = ""
        Me.GridColumn7.Name = ""
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 6
        Me.GridColumn7.Width = 127
        '
        'GridColumn8
        '
        Me.GridColumn8.AppearanceHeader.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn8.AppearanceHeader.Options.UseFont = True
        Me.GridColumn8.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn8.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn8.Caption = ""
        Me.GridColumn8.ColumnEdit = Me.RepositoryItemTextEdit4
        Me.GridColumn8.FieldName = ""
        Me.GridColumn8.Name = ""
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 7
        Me.GridColumn8.Width = 103
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = ""
        Me.GridColumn9.FieldName = ""
        Me.GridColumn9.Name = ""
        '
        'grConBankDetail
        '
        Me.grConBankDetail.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConBankDetail.Location = New System.Drawing.Point(9, 86)
        Me.grConBankDetail.MainView = Me.grVwBankDetail
        Me.grConBankDetail.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConBankDetail.Name = ""
        Me.grConBankDetail.Size = New System.Drawing.Size(949, 135)
        Me.grConBankDetail.TabIndex = 5
        Me.grConBankDetail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwBankDetail})
        '
        'grVwBankDetail
        '
        Me.grVwBankDetail.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colTradingDp, Me.colDefaultBank, Me.colBkName, Me.colBkBranchCode, Me.colACNo, Me.colACType, Me.colMicrCode, Me.colIFSCCode, Me.colRTGSName, Me.colBankName})
        Me.grVwBankDetail.FocusRectStyle = CType(3, DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle)
        Me.grVwBankDetail.GridControl = Me.grConBankDetail
        Me.grVwBankDetail.Name = ""
        Me.grVwBankDetail.OptionsCustomization.AllowSort = False
        Me.grVwBankDetail.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.grVwBankDetail.OptionsSelection.EnableAppearanceHideSelection = False
        Me.grVwBankDetail.OptionsSelection.InvertSelection = True
        Me.grVwBankDetail.OptionsView.ShowGroupPanel = False
        Me.grVwBankDetail.VertScrollVisibility = CType(1, DevExpress.XtraGrid.Views.Base.ScrollVisibility)
        '
        'colTradingDp
        '
        Me.colTradingDp.AppearanceHeader.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Bold)
        Me.colTradingDp.AppearanceHeader.Options.UseFont = True
        Me.colTradingDp.Caption = ""
        Me.colTradingDp.FieldName = ""
        Me.colTradingDp.Name = ""
        Me.colTradingDp.Visible = True
        Me.colTradingDp.VisibleIndex = 0
        '
        'colDefaultBank
        '
        Me.colDefaultBank.AppearanceHeader.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colDefaultBank.AppearanceHeader.Options.UseFont = True
        Me.colDefaultBank.AppearanceHeader.Options.UseTextOptions = True
        Me.colDefaultBank.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colDefaultBank.Caption = ""
        Me.colDefaultBank.ColumnEdit = Me.repChkDefault
        Me.colDefaultBank.FieldName = ""
        Me.colDefaultBank.Name = ""
        Me.colDefaultBank.Visible = True
        Me.colDefaultBank.VisibleIndex = 1
        Me.colDefaultBank.Width = 59
        '
        'colBkName
        '
        Me.colBkName.AppearanceHeader.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colBkName.AppearanceHeader.Options.UseFont = True
        Me.colBkName.AppearanceHeader.Options.UseTextOptions = True
        Me.colBkName.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colBkName.Caption = ""
        Me.colBkName.ColumnEdit = Me.repLookupBank
        Me.colBkName.FieldName = ""
        Me.colBkName.Name = ""
        Me.colBkName.Visible = True
        Me.colBkName.VisibleIndex = 2
        Me.colBkName.Width = 160
        '
        'colBkBranchCode
        '
        Me.colBkBranchCode.AppearanceHeader.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colBkBranchCode.AppearanceHeader.Options.UseFont = True
        Me.colBkBranchCode.AppearanceHeader.Options.UseTextOptions = True
        Me.colBkBranchCode.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colBkBranchCode.Caption = ""
        Me.colBkBranchCode.FieldName = ""
        Me.colBkBranchCode.Name = ""
        Me.colBkBranchCode.Visible = True
        Me.colBkBranchCode.VisibleIndex = 3
        Me.colBkBranchCode.Width = 99
        '
        'colACNo
        '
        Me.colACNo.AppearanceHeader.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colACNo.AppearanceHeader.Options.UseFont = True
        Me.colACNo.AppearanceHeader.Options.UseTextOptions = True
        Me.colACNo.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colACNo.Caption = ""
        Me.colACNo.ColumnEdit = Me.reptxtAcNo
        Me.colACNo.FieldName = ""
        Me.colACNo.Name = ""
        Me.colACNo.Visible = True
        Me.colACNo.VisibleIndex = 4
        Me.colACNo.Width = 99
        '
        'colACType
        '
        Me.colACType.AppearanceCell.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colACType.AppearanceCell.Options.UseFont = True
        Me.colACType.AppearanceHeader.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colACType.AppearanceHeader.Options.UseFont = True
        Me.colACType.AppearanceHeader.Options.UseTextOptions = True
        Me.colACType.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colACType.Caption = ""
        Me.colACType.ColumnEdit = Me.repcboAcType
        Me.colACType.FieldName = ""
        Me.colACType.Name = ""
        Me.colACType.Visible = True
        Me.colACType.VisibleIndex = 5
        Me.colACType.Width = 115
        '
        'colMicrCode
        '
        Me.colMicrCode.AppearanceHeader.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colMicrCode.AppearanceHeader.Options.UseFont = True
        Me.colMicrCode.AppearanceHeader.Options.UseTextOptions = True
        Me.colMicrCode.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colMicrCode.Caption = ""
        Me.colMicrCode.ColumnEdit = Me.reptxtMicrCode
        Me.colMicrCode.FieldName = ""
        Me.colMicrCode.Name = ""
        Me.colMicrCode.Visible = True
        Me.colMicrCode.VisibleIndex = 6
        Me.colMicrCode.Width = 88
        '
        'colIFSCCode
        '
        Me.colIFSCCode.AppearanceHeader.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colIFSCCode.AppearanceHeader.Options.UseFont = True
        Me.colIFSCCode.AppearanceHeader.Options.UseTextOptions = True
        Me.colIFSCCode.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colIFSCCode.Caption = ""
        Me.colIFSCCode.ColumnEdit = Me.reptxtIFscCode
        Me.colIFSCCode.FieldName = ""
        Me.colIFSCCode.Name = ""
        Me.colIFSCCode.Visible = True
        Me.colIFSCCode.VisibleIndex = 7
        Me.colIFSCCode.Width = 82
        '
        'colRTGSName
        '
        Me.colRTGSName.AppearanceHeader.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colRTGSName.AppearanceHeader.Options.UseFont = True
        Me.colRTGSName.AppearanceHeader.Options.UseTextOptions = True
        Me.colRTGSName.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colRTGSName.Caption = ""
        Me.colRTGSName.ColumnEdit = Me.reptxtRTGSName
        Me.colRTGSName.FieldName = ""
        Me.colRTGSName.Name = ""
        Me.colRTGSName.Visible = True
        Me.colRTGSName.VisibleIndex = 8
        Me.colRTGSName.Width = 133
        '
        'colBankName
        '
        Me.colBankName.Caption = ""
        Me.colBankName.FieldName = ""
        Me.colBankName.Name = ""
        '
        'leUpdateMode
        '
        Me.leUpdateMode.Location = New System.Drawing.Point(836, 34)
        Me.leUpdateMode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leUpdateMode.Name = ""
        Me.leUpdateMode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(CType(-5, DevExpress.XtraEditors.Controls.ButtonPredefines))})
        Me.leUpdateMode.Properties.NullText = ""
        Me.leUpdateMode.Size = New System.Drawing.Size(122, 20)
        Me.leUpdateMode.StyleController = Me.LayoutControl1
        Me.leUpdateMode.TabIndex = 3
        Me.leUpdateMode.Visible = False
        '
        'chkBkPassbk
        '
        Me.chkBkPassbk.Location = New System.Drawing.Point(459, 34)
        Me.chkBkPassbk.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkBkPassbk.Name = ""
        Me.chkBkPassbk.Properties.Appearance.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBkPassbk.Properties.Appearance.Options.UseFont = True
        Me.chkBkPassbk.Properties.Caption = ""
        Me.chkBkPassbk.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkBkPassbk.Properties.NullStyle = CType(0, DevExpress.XtraEditors.Controls.StyleIndeterminate)
        Me.chkBkPassbk.Properties.ValueChecked = ""
        Me.chkBkPassbk.Properties.ValueGrayed = ""
        Me.chkBkPassbk.Properties.ValueUnchecked = ""
        Me.chkBkPassbk.Size = New System.Drawing.Size(140, 19)
        Me.chkBkPassbk.StyleController = Me.LayoutControl1
        Me.chkBkPassbk.TabIndex = 2
        Me.chkBkPassbk.Tag = ""
        '
        'chkBkStatement
        '
        Me.chkBkStatement.Location = New System.Drawing.Point(249, 34)
        Me.chkBkStatement.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkBkStatement.Name = ""
        Me.chkBkStatement.Properties.Appearance.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBkStatement.Properties.Appearance.Options.UseFont = True
        Me.chkBkStatement.Properties.Caption = ""
        Me.chkBkStatement.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkBkStatement.Properties.NullStyle = CType(0, DevExpress.XtraEditors.Controls.StyleIndeterminate)
        Me.chkBkStatement.Properties.ValueChecked = ""
        Me.chkBkStatement.Properties.ValueGrayed = ""
        Me.chkBkStatement.Properties.ValueUnchecked = ""
        Me.chkBkStatement.Size = New System.Drawing.Size(135, 19)
        Me.chkBkStatement.StyleController = Me.LayoutControl1
        Me.chkBkStatement.TabIndex = 1
        Me.chkBkStatement.Tag = ""
        '
        'chkCancelChq
        '
        Me.chkCancelChq.Location = New System.Drawing.Point(9, 34)
        Me.chkCancelChq.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkCancelChq.Name = ""
        Me.chkCancelChq.Properties.Appearance.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCancelChq.Properties.Appearance.Options.UseFont = True
        Me.chkCancelChq.Properties.Caption = ""
        Me.chkCancelChq.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkCancelChq.Properties.NullStyle = CType(0, DevExpress.XtraEditors.Controls.StyleIndeterminate)
        Me.chkCancelChq.Properties.ValueChecked = ""
        Me.chkCancelChq.Properties.ValueGrayed = ""
        Me.chkCancelChq.Properties.ValueUnchecked = ""
        Me.chkCancelChq.Size = New System.Drawing.Size(173, 19)
        Me.chkCancelChq.StyleController = Me.LayoutControl1
        Me.chkCancelChq.TabIndex = 0
        Me.chkCancelChq.Tag = ""
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = ""
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.TabbedControlGroup1})
        Me.LayoutControlGroup1.Name = ""
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(967, 316)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'TabbedControlGroup1
        '
        Me.TabbedControlGroup1.CustomizationFormText = ""
        Me.TabbedControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.TabbedControlGroup1.Name = ""
        Me.TabbedControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.TabbedControlGroup1.SelectedTabPage = Me.LayoutControlGroup4
        Me.TabbedControlGroup1.Size = New System.Drawing.Size(963, 312)
        Me.TabbedControlGroup1.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup4})
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.AppearanceTabPage.Header.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup4.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup4.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup4.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.LayoutControlGroup4.CaptionImageOptions.Image = CType(resources.GetObject(""), System.Drawing.Image)
        Me.LayoutControlGroup4.CustomizationFormText = ""
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.EmptySpaceItem3, Me.EmptySpaceItem4, Me.LayoutControlItem16, Me.LayoutControlItem17, Me.SimpleSeparator1, Me.EmptySpaceItem2, Me.EmptySpaceItem6, Me.LayoutControlItem18, Me.LayoutControlItem19, Me.LayoutControlItem20, Me.EmptySpaceItem1})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup4.Name = ""
        Me.LayoutControlGroup4.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(953, 277)
        Me.LayoutControlGroup4.Text = ""
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.chkCancelChq
        Me.LayoutControlItem1.CustomizationFormText = ""
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = ""
        Me.LayoutControlItem1.Size = New System.Drawing.Size(177, 24)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.chkBkStatement
        Me.LayoutControlItem2.CustomizationFormText = ""
        Me.LayoutControlItem2.Location = New System.Drawing.Point(240, 0)
        Me.LayoutControlItem2.Name = ""
        Me.LayoutControlItem2.Size = New System.Drawing.Size(139, 24)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.chkBkPassbk
        Me.LayoutControlItem3.CustomizationFormText = ""
        Me.LayoutControlItem3.Location = New System.Drawing.Point(450, 0)
        Me.LayoutControlItem3.Name = ""
        Me.LayoutControlItem3.Size = New System.Drawing.Size(144, 24)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.CustomizationFormText = ""
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(379, 0)
        Me.EmptySpaceItem3.Name = ""
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(71, 24)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.CustomizationFormText = ""
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(594, 0)
        Me.EmptySpaceItem4.Name = ""
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(166, 24)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.leUpdateMode
        Me.LayoutControlItem16.CustomizationFormText = ""
        Me.LayoutControlItem16.Location = New System.Drawing.Point(760, 0)
        Me.LayoutControlItem16.Name = ""
        Me.LayoutControlItem16.Size = New System.Drawing.Size(193, 24)
        Me.LayoutControlItem16.Text = ""
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(64, 13)
        Me.LayoutControlItem16.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.grConBankDetail
        Me.LayoutControlItem17.CustomizationFormText = ""
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 52)
        Me.LayoutControlItem17.Name = ""
        Me.LayoutControlItem17.Size = New System.Drawing.Size(953, 139)
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem17.TextVisible = False
        '
        'SimpleSeparator1
        '
        Me.SimpleSeparator1.AllowHotTrack = False
        Me.SimpleSeparator1.CustomizationFormText = ""
        Me.SimpleSeparator1.Location = New System.Drawing.Point(0, 191)
        Me.SimpleSeparator1.Name = ""
        Me.SimpleSeparator1.Size = New System.Drawing.Size(953, 2)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = ""
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(476, 24)
        Me.EmptySpaceItem2.Name = ""
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(477, 28)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem6
        '
        Me.EmptySpaceItem6.AllowHotTrack = False
        Me.EmptySpaceItem6.CustomizationFormText = ""
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(476, 193)
        Me.EmptySpaceItem6.Name = ""
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(477, 24)
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.Label1
        Me.LayoutControlItem18.CustomizationFormText = ""
        Me.LayoutControlItem18.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem18.Name = ""
        Me.LayoutControlItem18.Size = New System.Drawing.Size(476, 28)
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem18.TextVisible = False
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.grConBankDetailDp
        Me.LayoutControlItem19.CustomizationFormText = ""
        Me.LayoutControlItem19.Location = New System.Drawing.Point(0, 217)
        Me.LayoutControlItem19.Name = ""
        Me.LayoutControlItem19.Size = New System.Drawing.Size(953, 60)
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem19.TextVisible = False
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.Label3
        Me.LayoutControlItem20.CustomizationFormText = ""
        Me.LayoutControlItem20.Location = New System.Drawing.Point(0, 193)
        Me.LayoutControlItem20.Name = ""
        Me.LayoutControlItem20.Size = New System.Drawing.Size(476, 24)
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem20.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = ""
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(177, 0)
        Me.EmptySpaceItem1.Name = ""
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(63, 24)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'UCBankDPExposRequest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlTop)
        Me.Controls.Add(Me.PanelControl1)
        Me.Margin = New System.Windows.Forms.Padding(3)
        Me.Name = ""
        Me.Size = New System.Drawing.Size(971, 567)
        Me.Controls.SetChildIndex(Me.PanelControl1, 0)
        Me.Controls.SetChildIndex(Me.pnlTop, 0)
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemImageComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repChkDefault, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repLookupBank, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reptxtAcNo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repcboAcType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reptxtMicrCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reptxtIFscCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reptxtRTGSName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl2.ResumeLayout(False)
        CType(Me.grConDpDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwDpDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkDefault, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reptxtDpID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.reptxtbenficiaryNm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repChkDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkStatOfTran.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkStatOfHold.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkDpClMast.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.LayoutControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl3.ResumeLayout(False)
        CType(Me.ctxtCurrencyDesc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCurrencyCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtEquityDesc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtEquityCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkHigMul.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkMargPlus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkPTSTClient.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTop.ResumeLayout(False)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.grConBankDetailDp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwBankDetailDp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConBankDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwBankDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leUpdateMode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkBkPassbk.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkBkStatement.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCancelChq.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemImageComboBox1 As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents RepositoryItemTextEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemTextEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents RepositoryItemTextEdit4 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repChkDefault As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents repLookupBank As DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit
    Friend WithEvents reptxtAcNo As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents repcboAcType As DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox
    Friend WithEvents reptxtMicrCode As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents reptxtIFscCode As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents reptxtRTGSName As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LayoutControl2 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents grConDpDetail As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwDpDetail As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colDefaultDp As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents chkDefault As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents colDPCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents reptxtDpID As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents colDPName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents reptxtbenficiaryNm As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents colDpId As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDeleteFlag As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents repChkDelete As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumn11 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents chkStatOfTran As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkStatOfHold As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkDpClMast As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents TabbedControlGroup2 As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents LayoutControlGroup5 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem5 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LayoutControl3 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ctxtCurrencyDesc As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtCurrencyCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtEquityDesc As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtEquityCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents chkHigMul As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkMargPlus As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkPTSTClient As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents TabbedControlGroup3 As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents LayoutControlGroup6 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem13 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem15 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents pnlTop As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grConBankDetailDp As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwBankDetailDp As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn10 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grConBankDetail As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwBankDetail As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colTradingDp As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colDefaultBank As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colBkName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colBkBranchCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colACNo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colACType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colMicrCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colIFSCCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colRTGSName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colBankName As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents leUpdateMode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents chkBkPassbk As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkBkStatement As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkCancelChq As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents TabbedControlGroup1 As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem16 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleSeparator1 As DevExpress.XtraLayout.SimpleSeparator
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem6 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem18 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem19 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem20 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
End Class
