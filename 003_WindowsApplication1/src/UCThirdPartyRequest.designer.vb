Partial Class UCThirdPartyRequest
    Inherits UCRequestModuleBase


    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UCThirdPartyRequest))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.DTPAuthorizationDate1 = New DevExpress.XtraEditors.DateEdit()
        Me.cTxtTPAccType1 = New DevExpress.XtraEditors.TextEdit()
        Me.grConPoa = New DevExpress.XtraGrid.GridControl()
        Me.grVwPoa = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colHolder = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repCboHolder = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.colPoaType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repImgCboPoaType = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.colPoaOptionType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repimgpoaoptiontype = New DevExpress.XtraEditors.Repository.RepositoryItemImageComboBox()
        Me.colPoaId = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repLookUpPoaId = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.colActivationDt = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repdteActDeact = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.colDeActivationDt = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDelete = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repChkDelete = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.repcbopoaoptiontype = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.chkActDormAC = New DevExpress.XtraEditors.CheckEdit()
        Me.dteTradingClosureDt = New DevExpress.XtraEditors.DateEdit()
        Me.dteDPClosureDt = New DevExpress.XtraEditors.DateEdit()
        Me.ctxtNewPanNo = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtThirdPartyRelation = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtThirdPartyPan = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtThirdPartyPhone = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtThirdPartyMobile = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtThirdPartyName = New DevExpress.XtraEditors.TextEdit()
        Me.imageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.TabbedControlGroup1 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem4 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem5 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem3 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem2 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.TabbedControlGroup2 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TabbedControlGroup4 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem12 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.TabbedControlGroup5 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup6 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem11 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.TabbedControlGroup3 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem13 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.TabbedControlGroup6 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup7 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.TabbedControlGroup7 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup8 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.SimpleLabelItem9 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem10 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem6 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.CcmdxValidationProvider1 = New CCMDXValidationProvider(Me.components)
        Me.CcmdxValidationProvider2 = New CCMDXValidationProvider(Me.components)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.DTPAuthorizationDate1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DTPAuthorizationDate1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtTPAccType1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConPoa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwPoa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repCboHolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repImgCboPoaType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repimgpoaoptiontype, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repLookUpPoaId, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repdteActDeact, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repdteActDeact.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repChkDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repcbopoaoptiontype, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkActDormAC.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteTradingClosureDt.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteTradingClosureDt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteDPClosureDt.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteDPClosureDt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNewPanNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtThirdPartyRelation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtThirdPartyPan.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtThirdPartyPhone.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtThirdPartyMobile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtThirdPartyName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CcmdxValidationProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CcmdxValidationProvider2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.DTPAuthorizationDate1)
        Me.LayoutControl1.Controls.Add(Me.cTxtTPAccType1)
        Me.LayoutControl1.Controls.Add(Me.grConPoa)
        Me.LayoutControl1.Controls.Add(Me.chkActDormAC)
        Me.LayoutControl1.Controls.Add(Me.dteTradingClosureDt)
        Me.LayoutControl1.Controls.Add(Me.dteDPClosureDt)
        Me.LayoutControl1.Controls.Add(Me.ctxtNewPanNo)
        Me.LayoutControl1.Controls.Add(Me.ctxtThirdPartyRelation)
        Me.LayoutControl1.Controls.Add(Me.ctxtThirdPartyPan)
        Me.LayoutControl1.Controls.Add(Me.ctxtThirdPartyPhone)
        Me.LayoutControl1.Controls.Add(Me.ctxtThirdPartyMobile)
        Me.LayoutControl1.Controls.Add(Me.ctxtThirdPartyName)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Images = Me.imageCollection1
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(951, 266, 250, 350))
        Me.LayoutControl1.OptionsFocus.AllowFocusTabbedGroups = False
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(639, 341)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'DTPAuthorizationDate1
        '
        Me.DTPAuthorizationDate1.EditValue = Nothing
        Me.DTPAuthorizationDate1.Location = New System.Drawing.Point(463, 141)
        Me.DTPAuthorizationDate1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.DTPAuthorizationDate1.Name = "DTPAuthorizationDate1"
        Me.DTPAuthorizationDate1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DTPAuthorizationDate1.Properties.Appearance.Options.UseFont = True
        Me.DTPAuthorizationDate1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DTPAuthorizationDate1.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DTPAuthorizationDate1.Properties.CalendarTimeProperties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F4)
        Me.DTPAuthorizationDate1.Properties.CalendarTimeProperties.PopupBorderStyle = DevExpress.XtraEditors.Controls.PopupBorderStyles.Default
        Me.DTPAuthorizationDate1.Size = New System.Drawing.Size(150, 20)
        Me.DTPAuthorizationDate1.StyleController = Me.LayoutControl1
        Me.DTPAuthorizationDate1.TabIndex = 6
        '
        'cTxtTPAccType1
        '
        Me.cTxtTPAccType1.Location = New System.Drawing.Point(154, 141)
        Me.cTxtTPAccType1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtTPAccType1.Name = "cTxtTPAccType1"
        Me.cTxtTPAccType1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTPAccType1.Properties.Appearance.Options.UseFont = True
        Me.cTxtTPAccType1.Size = New System.Drawing.Size(141, 20)
        Me.cTxtTPAccType1.StyleController = Me.LayoutControl1
        Me.cTxtTPAccType1.TabIndex = 5
        '
        'grConPoa
        '
        Me.grConPoa.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConPoa.Location = New System.Drawing.Point(9, 318)
        Me.grConPoa.MainView = Me.grVwPoa
        Me.grConPoa.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConPoa.Name = "grConPoa"
        Me.grConPoa.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repCboHolder, Me.repImgCboPoaType, Me.repLookUpPoaId, Me.repdteActDeact, Me.repChkDelete, Me.repcbopoaoptiontype, Me.repimgpoaoptiontype})
        Me.grConPoa.Size = New System.Drawing.Size(604, 20)
        Me.grConPoa.TabIndex = 11
        Me.grConPoa.Tag = "GridControl"
        Me.grConPoa.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwPoa})
        '
        'grVwPoa
        '
        Me.grVwPoa.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colHolder, Me.colPoaType, Me.colPoaOptionType, Me.colPoaId, Me.colActivationDt, Me.colDeActivationDt, Me.colDelete})
        Me.grVwPoa.GridControl = Me.grConPoa
        Me.grVwPoa.Name = "grVwPoa"
        Me.grVwPoa.OptionsView.ShowGroupPanel = False
        '
        'colHolder
        '
        Me.colHolder.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.colHolder.AppearanceHeader.Options.UseFont = True
        Me.colHolder.AppearanceHeader.Options.UseTextOptions = True
        Me.colHolder.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colHolder.Caption = "Holder"
        Me.colHolder.ColumnEdit = Me.repCboHolder
        Me.colHolder.FieldName = "Holder"
        Me.colHolder.Name = "colHolder"
        Me.colHolder.Visible = True
        Me.colHolder.VisibleIndex = 0
        Me.colHolder.Width = 56
        '
        'repCboHolder
        '
        Me.repCboHolder.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.repCboHolder.Appearance.Options.UseFont = True
        Me.repCboHolder.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.repCboHolder.AppearanceDropDown.Options.UseFont = True
        Me.repCboHolder.AutoHeight = False
        Me.repCboHolder.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repCboHolder.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.repCboHolder.Items.AddRange(New Object() {"", "Holder 1", "Holder 2"})
        Me.repCboHolder.Name = "repCboHolder"
        Me.repCboHolder.NullText = ""
        Me.repCboHolder.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'colPoaType
        '
        Me.colPoaType.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.colPoaType.AppearanceHeader.Options.UseFont = True
        Me.colPoaType.AppearanceHeader.Options.UseTextOptions = True
        Me.colPoaType.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPoaType.Caption = "Poa Type"
        Me.colPoaType.ColumnEdit = Me.repImgCboPoaType
        Me.colPoaType.FieldName = "PoaType"
        Me.colPoaType.Name = "colPoaType"
        Me.colPoaType.Visible = True
        Me.colPoaType.VisibleIndex = 1
        Me.colPoaType.Width = 128
        '
        'repImgCboPoaType
        '
        Me.repImgCboPoaType.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.repImgCboPoaType.Appearance.Options.UseFont = True
        Me.repImgCboPoaType.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.repImgCboPoaType.AppearanceDropDown.Options.UseFont = True
        Me.repImgCboPoaType.AutoHeight = False
        Me.repImgCboPoaType.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repImgCboPoaType.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.repImgCboPoaType.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Full", "Full", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Limited", "TwoWay", -1)})
        Me.repImgCboPoaType.Name = "repImgCboPoaType"
        Me.repImgCboPoaType.NullText = ""
        '
        'colPoaOptionType
        '
        Me.colPoaOptionType.Caption = "Poa option type"
        Me.colPoaOptionType.ColumnEdit = Me.repimgpoaoptiontype
        Me.colPoaOptionType.FieldName = "PoaOptionType"
        Me.colPoaOptionType.Name = "colPoaOptionType"
        Me.colPoaOptionType.Visible = True
        Me.colPoaOptionType.VisibleIndex = 2
        '
        'repimgpoaoptiontype
        '
        Me.repimgpoaoptiontype.AutoHeight = False
        Me.repimgpoaoptiontype.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repimgpoaoptiontype.Items.AddRange(New DevExpress.XtraEditors.Controls.ImageComboBoxItem() {New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Account", "Account", -1), New DevExpress.XtraEditors.Controls.ImageComboBoxItem("Account", "Account", -1)})
        Me.repimgpoaoptiontype.Name = "repimgpoaoptiontype"
        '
        'colPoaId
        '
        Me.colPoaId.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.colPoaId.AppearanceHeader.Options.UseFont = True
        Me.colPoaId.AppearanceHeader.Options.UseTextOptions = True
        Me.colPoaId.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colPoaId.Caption = "Poa Id"
        Me.colPoaId.ColumnEdit = Me.repLookUpPoaId
        Me.colPoaId.FieldName = "VPoaId"
        Me.colPoaId.Name = "colPoaId"
        Me.colPoaId.Visible = True
        Me.colPoaId.VisibleIndex = 3
        Me.colPoaId.Width = 144
        '
        'repLookUpPoaId
        '
        Me.repLookUpPoaId.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.repLookUpPoaId.Appearance.Options.UseFont = True
        Me.repLookUpPoaId.AppearanceDropDown.Options.UseFont = True
        Me.repLookUpPoaId.AppearanceDropDownHeader.Options.UseFont = True
        Me.repLookUpPoaId.AutoHeight = False
        Me.repLookUpPoaId.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repLookUpPoaId.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.repLookUpPoaId.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("VPoaId", "PoaId"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Description", "Description")})
        Me.repLookUpPoaId.DisplayMember = "VPoaId"
        Me.repLookUpPoaId.Name = "repLookUpPoaId"
        Me.repLookUpPoaId.NullText = ""
        Me.repLookUpPoaId.ValidateOnEnterKey = True
        Me.repLookUpPoaId.ValueMember = "VPoaId"
        '
        'colActivationDt
        '
        Me.colActivationDt.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.colActivationDt.AppearanceHeader.Options.UseFont = True
        Me.colActivationDt.AppearanceHeader.Options.UseTextOptions = True
        Me.colActivationDt.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colActivationDt.Caption = "Poa Activation Date"
        Me.colActivationDt.ColumnEdit = Me.repdteActDeact
        Me.colActivationDt.FieldName = "PoaActivationDt"
        Me.colActivationDt.Name = "colActivationDt"
        Me.colActivationDt.Visible = True
        Me.colActivationDt.VisibleIndex = 4
        Me.colActivationDt.Width = 128
        '
        'repdteActDeact
        '
        Me.repdteActDeact.AutoHeight = False
        Me.repdteActDeact.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repdteActDeact.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repdteActDeact.CalendarTimeProperties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F4)
        Me.repdteActDeact.CalendarTimeProperties.PopupBorderStyle = DevExpress.XtraEditors.Controls.PopupBorderStyles.Default
        Me.repdteActDeact.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.repdteActDeact.Name = "repdteActDeact"
        '
        'colDeActivationDt
        '
        Me.colDeActivationDt.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.colDeActivationDt.AppearanceHeader.Options.UseFont = True
        Me.colDeActivationDt.AppearanceHeader.Options.UseTextOptions = True
        Me.colDeActivationDt.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colDeActivationDt.Caption = "Poa Deactivation Date"
        Me.colDeActivationDt.ColumnEdit = Me.repdteActDeact
        Me.colDeActivationDt.FieldName = "PoaDeactivationDt"
        Me.colDeActivationDt.Name = "colDeActivationDt"
        Me.colDeActivationDt.Visible = True
        Me.colDeActivationDt.VisibleIndex = 5
        Me.colDeActivationDt.Width = 159
        '
        'colDelete
        '
        Me.colDelete.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.colDelete.AppearanceHeader.Options.UseFont = True
        Me.colDelete.AppearanceHeader.Options.UseTextOptions = True
        Me.colDelete.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colDelete.Caption = "Delete"
        Me.colDelete.ColumnEdit = Me.repChkDelete
        Me.colDelete.FieldName = "IsDelete"
        Me.colDelete.Name = "colDelete"
        Me.colDelete.Width = 95
        '
        'repChkDelete
        '
        Me.repChkDelete.AutoHeight = False
        Me.repChkDelete.Caption = "delete"
        Me.repChkDelete.Name = "repChkDelete"
        Me.repChkDelete.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.repChkDelete.ValueChecked = "0"
        Me.repChkDelete.ValueGrayed = "-1"
        Me.repChkDelete.ValueUnchecked = "-1"
        '
        'repcbopoaoptiontype
        '
        Me.repcbopoaoptiontype.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.repcbopoaoptiontype.Appearance.Options.UseFont = True
        Me.repcbopoaoptiontype.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.repcbopoaoptiontype.AppearanceDropDown.Options.UseFont = True
        Me.repcbopoaoptiontype.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repcbopoaoptiontype.Items.AddRange(New Object() {"Account"})
        Me.repcbopoaoptiontype.Name = "repcbopoaoptiontype"
        '
        'chkActDormAC
        '
        Me.chkActDormAC.AllowDrop = True
        Me.chkActDormAC.Location = New System.Drawing.Point(304, 259)
        Me.chkActDormAC.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkActDormAC.Name = "chkActDormAC"
        Me.chkActDormAC.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.chkActDormAC.Properties.Appearance.Options.UseFont = True
        Me.chkActDormAC.Properties.Caption = "Activate Dormant Account"
        Me.chkActDormAC.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkActDormAC.Properties.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.chkActDormAC.Properties.ValueChecked = "-1"
        Me.chkActDormAC.Properties.ValueGrayed = "-1"
        Me.chkActDormAC.Properties.ValueUnchecked = "0"
        Me.chkActDormAC.Size = New System.Drawing.Size(204, 19)
        Me.chkActDormAC.StyleController = Me.LayoutControl1
        Me.chkActDormAC.TabIndex = 10
        Me.chkActDormAC.Tag = "CheckEdit"
        '
        'dteTradingClosureDt
        '
        Me.dteTradingClosureDt.EditValue = Nothing
        Me.dteTradingClosureDt.Enabled = False
        Me.dteTradingClosureDt.Location = New System.Drawing.Point(152, 200)
        Me.dteTradingClosureDt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dteTradingClosureDt.Name = "dteTradingClosureDt"
        Me.dteTradingClosureDt.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dteTradingClosureDt.Properties.Appearance.Options.UseFont = True
        Me.dteTradingClosureDt.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dteTradingClosureDt.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dteTradingClosureDt.Properties.CalendarTimeProperties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F4)
        Me.dteTradingClosureDt.Properties.CalendarTimeProperties.PopupBorderStyle = DevExpress.XtraEditors.Controls.PopupBorderStyles.Default
        Me.dteTradingClosureDt.Properties.DisplayFormat.FormatString = "MM/dd/yyyy"
        Me.dteTradingClosureDt.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dteTradingClosureDt.Properties.EditFormat.FormatString = "MM/dd/yyyy"
        Me.dteTradingClosureDt.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dteTradingClosureDt.Properties.Mask.EditMask = "MM/dd/yyyy"
        Me.dteTradingClosureDt.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dteTradingClosureDt.Size = New System.Drawing.Size(137, 20)
        Me.dteTradingClosureDt.StyleController = Me.LayoutControl1
        Me.dteTradingClosureDt.TabIndex = 7
        Me.dteTradingClosureDt.Tag = "dteTrading_closure_Date"
        '
        'dteDPClosureDt
        '
        Me.dteDPClosureDt.EditValue = Nothing
        Me.dteDPClosureDt.Enabled = False
        Me.dteDPClosureDt.Location = New System.Drawing.Point(462, 200)
        Me.dteDPClosureDt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dteDPClosureDt.Name = "dteDPClosureDt"
        Me.dteDPClosureDt.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dteDPClosureDt.Properties.Appearance.Options.UseFont = True
        Me.dteDPClosureDt.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dteDPClosureDt.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dteDPClosureDt.Properties.CalendarTimeProperties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F4)
        Me.dteDPClosureDt.Properties.CalendarTimeProperties.PopupBorderStyle = DevExpress.XtraEditors.Controls.PopupBorderStyles.Default
        Me.dteDPClosureDt.Properties.DisplayFormat.FormatString = "MM/dd/yyyy"
        Me.dteDPClosureDt.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dteDPClosureDt.Properties.EditFormat.FormatString = "MM/dd/yyyy"
        Me.dteDPClosureDt.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dteDPClosureDt.Properties.Mask.EditMask = "MM/dd/yyyy"
        Me.dteDPClosureDt.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dteDPClosureDt.Size = New System.Drawing.Size(151, 20)
        Me.dteDPClosureDt.StyleController = Me.LayoutControl1
        Me.dteDPClosureDt.TabIndex = 8
        Me.dteDPClosureDt.Tag = "dtDP_closure_Date"
        '
        'ctxtNewPanNo
        '
        Me.ctxtNewPanNo.Location = New System.Drawing.Point(152, 259)
        Me.ctxtNewPanNo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtNewPanNo.Name = "ctxtNewPanNo"
        Me.ctxtNewPanNo.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtNewPanNo.Properties.Appearance.Options.UseFont = True
        Me.ctxtNewPanNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtNewPanNo.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.None
        Me.ctxtNewPanNo.Properties.Mask.EditMask = "\w{0,10}"
        Me.ctxtNewPanNo.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ctxtNewPanNo.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ctxtNewPanNo.Size = New System.Drawing.Size(138, 20)
        Me.ctxtNewPanNo.StyleController = Me.LayoutControl1
        Me.ctxtNewPanNo.TabIndex = 9
        Me.ctxtNewPanNo.Tag = "ctxtNewPanNo"
        '
        'ctxtThirdPartyRelation
        '
        Me.ctxtThirdPartyRelation.Location = New System.Drawing.Point(470, 58)
        Me.ctxtThirdPartyRelation.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtThirdPartyRelation.Name = "ctxtThirdPartyRelation"
        Me.ctxtThirdPartyRelation.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtThirdPartyRelation.Properties.Appearance.Options.UseFont = True
        Me.ctxtThirdPartyRelation.Properties.MaxLength = 30
        Me.ctxtThirdPartyRelation.Size = New System.Drawing.Size(143, 20)
        Me.ctxtThirdPartyRelation.StyleController = Me.LayoutControl1
        Me.ctxtThirdPartyRelation.TabIndex = 3
        Me.ctxtThirdPartyRelation.Tag = "txtThirdPartyRelation"
        '
        'ctxtThirdPartyPan
        '
        Me.ctxtThirdPartyPan.Location = New System.Drawing.Point(146, 82)
        Me.ctxtThirdPartyPan.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtThirdPartyPan.Name = "ctxtThirdPartyPan"
        Me.ctxtThirdPartyPan.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtThirdPartyPan.Properties.Appearance.Options.UseFont = True
        Me.ctxtThirdPartyPan.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtThirdPartyPan.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.None
        Me.ctxtThirdPartyPan.Properties.Mask.EditMask = "\w{0,10}"
        Me.ctxtThirdPartyPan.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ctxtThirdPartyPan.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ctxtThirdPartyPan.Properties.MaxLength = 10
        Me.ctxtThirdPartyPan.Size = New System.Drawing.Size(143, 20)
        Me.ctxtThirdPartyPan.StyleController = Me.LayoutControl1
        Me.ctxtThirdPartyPan.TabIndex = 4
        Me.ctxtThirdPartyPan.Tag = "txtThirdPartyRelation"
        '
        'ctxtThirdPartyPhone
        '
        Me.ctxtThirdPartyPhone.Location = New System.Drawing.Point(146, 58)
        Me.ctxtThirdPartyPhone.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtThirdPartyPhone.Name = "ctxtThirdPartyPhone"
        Me.ctxtThirdPartyPhone.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtThirdPartyPhone.Properties.Appearance.Options.UseFont = True
        Me.ctxtThirdPartyPhone.Properties.MaxLength = 20
        Me.ctxtThirdPartyPhone.Size = New System.Drawing.Size(143, 20)
        Me.ctxtThirdPartyPhone.StyleController = Me.LayoutControl1
        Me.ctxtThirdPartyPhone.TabIndex = 2
        Me.ctxtThirdPartyPhone.Tag = "txtThirdPartyRelation"
        '
        'ctxtThirdPartyMobile
        '
        Me.ctxtThirdPartyMobile.Location = New System.Drawing.Point(470, 34)
        Me.ctxtThirdPartyMobile.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtThirdPartyMobile.Name = "ctxtThirdPartyMobile"
        Me.ctxtThirdPartyMobile.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtThirdPartyMobile.Properties.Appearance.Options.UseFont = True
        Me.ctxtThirdPartyMobile.Properties.MaxLength = 20
        Me.ctxtThirdPartyMobile.Size = New System.Drawing.Size(143, 20)
        Me.ctxtThirdPartyMobile.StyleController = Me.LayoutControl1
        Me.ctxtThirdPartyMobile.TabIndex = 1
        Me.ctxtThirdPartyMobile.Tag = "txtThirdPartyRelation"
        '
        'ctxtThirdPartyName
        '
        Me.ctxtThirdPartyName.Location = New System.Drawing.Point(146, 34)
        Me.ctxtThirdPartyName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtThirdPartyName.Name = "ctxtThirdPartyName"
        Me.ctxtThirdPartyName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtThirdPartyName.Properties.Appearance.Options.UseFont = True
        Me.ctxtThirdPartyName.Properties.MaxLength = 50
        Me.ctxtThirdPartyName.Size = New System.Drawing.Size(143, 20)
        Me.ctxtThirdPartyName.StyleController = Me.LayoutControl1
        Me.ctxtThirdPartyName.TabIndex = 0
        Me.ctxtThirdPartyName.Tag = "txtThirdPartyRelation"
        '
        'imageCollection1
        '
        Me.imageCollection1.ImageStream = CType(resources.GetObject("imageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imageCollection1.Images.SetKeyName(5, "Saved_16x16.png")
        Me.imageCollection1.InsertGalleryImage("add_16x16.png", "images/actions/add_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/add_16x16.png"), 6)
        Me.imageCollection1.Images.SetKeyName(6, "add_16x16.png")
        Me.imageCollection1.InsertGalleryImage("clear_16x16.png", "images/actions/clear_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/clear_16x16.png"), 7)
        Me.imageCollection1.Images.SetKeyName(7, "clear_16x16.png")
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "Root"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.TabbedControlGroup1, Me.TabbedControlGroup2, Me.TabbedControlGroup4, Me.TabbedControlGroup5, Me.TabbedControlGroup3, Me.TabbedControlGroup6, Me.TabbedControlGroup7})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(622, 347)
        Me.LayoutControlGroup1.Text = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'TabbedControlGroup1
        '
        Me.TabbedControlGroup1.CustomizationFormText = "TabbedControlGroup1"
        Me.TabbedControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.TabbedControlGroup1.Name = "TabbedControlGroup1"
        Me.TabbedControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.TabbedControlGroup1.SelectedTabPage = Me.LayoutControlGroup2
        Me.TabbedControlGroup1.SelectedTabPageIndex = 0
        Me.TabbedControlGroup1.Size = New System.Drawing.Size(618, 107)
        Me.TabbedControlGroup1.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2})
        Me.TabbedControlGroup1.Text = "TabbedControlGroup1"
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.LayoutControlGroup2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup2.AppearanceTabPage.Header.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup2.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup2.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup2.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.LayoutControlGroup2.CaptionImage = CType(resources.GetObject("LayoutControlGroup2.CaptionImage"), System.Drawing.Image)
        Me.LayoutControlGroup2.CaptionImageIndex = 2
        Me.LayoutControlGroup2.CustomizationFormText = "Third Party Persoal Deatails"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.SimpleLabelItem1, Me.SimpleLabelItem4, Me.SimpleLabelItem5, Me.SimpleLabelItem3, Me.SimpleLabelItem2, Me.EmptySpaceItem3})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(608, 72)
        Me.LayoutControlGroup2.Text = "Third Party Persoal Deatails"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.ctxtThirdPartyName
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(137, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(147, 24)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ctxtThirdPartyPhone
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(137, 24)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(147, 24)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ctxtThirdPartyPan
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(137, 48)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(147, 24)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ctxtThirdPartyRelation
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(461, 24)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(147, 24)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.ctxtThirdPartyMobile
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(461, 0)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(147, 24)
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'SimpleLabelItem1
        '
        Me.SimpleLabelItem1.AllowHotTrack = False
        Me.SimpleLabelItem1.CustomizationFormText = "Name"
        Me.SimpleLabelItem1.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem1.Name = "SimpleLabelItem1"
        Me.SimpleLabelItem1.Size = New System.Drawing.Size(137, 24)
        Me.SimpleLabelItem1.Text = "Name"
        Me.SimpleLabelItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem1.TextSize = New System.Drawing.Size(89, 14)
        '
        'SimpleLabelItem4
        '
        Me.SimpleLabelItem4.AllowHotTrack = False
        Me.SimpleLabelItem4.CustomizationFormText = "Mobile Number"
        Me.SimpleLabelItem4.Location = New System.Drawing.Point(284, 0)
        Me.SimpleLabelItem4.Name = "SimpleLabelItem4"
        Me.SimpleLabelItem4.Size = New System.Drawing.Size(177, 24)
        Me.SimpleLabelItem4.Text = "Mobile Number"
        Me.SimpleLabelItem4.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem4.TextSize = New System.Drawing.Size(113, 14)
        '
        'SimpleLabelItem5
        '
        Me.SimpleLabelItem5.AllowHotTrack = False
        Me.SimpleLabelItem5.CustomizationFormText = "Relationship"
        Me.SimpleLabelItem5.Location = New System.Drawing.Point(284, 24)
        Me.SimpleLabelItem5.Name = "SimpleLabelItem5"
        Me.SimpleLabelItem5.Size = New System.Drawing.Size(177, 24)
        Me.SimpleLabelItem5.Text = "Relationship"
        Me.SimpleLabelItem5.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem5.TextSize = New System.Drawing.Size(103, 14)
        '
        'SimpleLabelItem3
        '
        Me.SimpleLabelItem3.AllowHotTrack = False
        Me.SimpleLabelItem3.CustomizationFormText = "PAN Number"
        Me.SimpleLabelItem3.Location = New System.Drawing.Point(0, 48)
        Me.SimpleLabelItem3.Name = "SimpleLabelItem3"
        Me.SimpleLabelItem3.Size = New System.Drawing.Size(137, 24)
        Me.SimpleLabelItem3.Text = "PAN Number"
        Me.SimpleLabelItem3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem3.TextSize = New System.Drawing.Size(80, 14)
        '
        'SimpleLabelItem2
        '
        Me.SimpleLabelItem2.AllowHotTrack = False
        Me.SimpleLabelItem2.CustomizationFormText = "Phone No."
        Me.SimpleLabelItem2.Location = New System.Drawing.Point(0, 24)
        Me.SimpleLabelItem2.Name = "SimpleLabelItem2"
        Me.SimpleLabelItem2.Size = New System.Drawing.Size(137, 24)
        Me.SimpleLabelItem2.Text = "Phone No."
        Me.SimpleLabelItem2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem2.TextSize = New System.Drawing.Size(93, 14)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(284, 48)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(324, 24)
        Me.EmptySpaceItem3.Text = "EmptySpaceItem3"
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'TabbedControlGroup2
        '
        Me.TabbedControlGroup2.CustomizationFormText = "TabbedControlGroup2"
        Me.TabbedControlGroup2.Location = New System.Drawing.Point(0, 284)
        Me.TabbedControlGroup2.Name = "TabbedControlGroup2"
        Me.TabbedControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.TabbedControlGroup2.SelectedTabPage = Me.LayoutControlGroup3
        Me.TabbedControlGroup2.SelectedTabPageIndex = 0
        Me.TabbedControlGroup2.Size = New System.Drawing.Size(618, 59)
        Me.TabbedControlGroup2.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup3})
        Me.TabbedControlGroup2.Text = "TabbedControlGroup2"
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceTabPage.Header.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup3.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup3.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup3.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.LayoutControlGroup3.CaptionImage = CType(resources.GetObject("LayoutControlGroup3.CaptionImage"), System.Drawing.Image)
        Me.LayoutControlGroup3.CaptionImageIndex = 6
        Me.LayoutControlGroup3.CustomizationFormText = "POA Details"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem6})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(608, 24)
        Me.LayoutControlGroup3.Text = "POA Details"
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.grConPoa
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(608, 24)
        Me.LayoutControlItem6.Text = "LayoutControlItem6"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'TabbedControlGroup4
        '
        Me.TabbedControlGroup4.CustomizationFormText = "TabbedControlGroup4"
        Me.TabbedControlGroup4.Location = New System.Drawing.Point(294, 166)
        Me.TabbedControlGroup4.Name = "TabbedControlGroup4"
        Me.TabbedControlGroup4.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.TabbedControlGroup4.SelectedTabPage = Me.LayoutControlGroup5
        Me.TabbedControlGroup4.SelectedTabPageIndex = 0
        Me.TabbedControlGroup4.Size = New System.Drawing.Size(324, 59)
        Me.TabbedControlGroup4.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup5})
        Me.TabbedControlGroup4.Text = "TabbedControlGroup4"
        '
        'LayoutControlGroup5
        '
        Me.LayoutControlGroup5.AppearanceTabPage.Header.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup5.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup5.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup5.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.LayoutControlGroup5.CaptionImage = CType(resources.GetObject("LayoutControlGroup5.CaptionImage"), System.Drawing.Image)
        Me.LayoutControlGroup5.CaptionImageIndex = 6
        Me.LayoutControlGroup5.CustomizationFormText = "Disable The Dp account"
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem12, Me.SimpleLabelItem12})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup5.Name = "LayoutControlGroup5"
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(314, 24)
        Me.LayoutControlGroup5.Text = "DP closure Date"
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.dteDPClosureDt
        Me.LayoutControlItem12.CustomizationFormText = "LayoutControlItem12"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(159, 0)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(155, 24)
        Me.LayoutControlItem12.Text = "LayoutControlItem12"
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextToControlDistance = 0
        Me.LayoutControlItem12.TextVisible = False
        '
        'SimpleLabelItem12
        '
        Me.SimpleLabelItem12.AllowHotTrack = False
        Me.SimpleLabelItem12.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.SimpleLabelItem12.AppearanceItemCaption.Options.UseFont = True
        Me.SimpleLabelItem12.CustomizationFormText = "DP Closure Date"
        Me.SimpleLabelItem12.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem12.Name = "SimpleLabelItem12"
        Me.SimpleLabelItem12.Size = New System.Drawing.Size(159, 24)
        Me.SimpleLabelItem12.Text = "DP Closure Date"
        Me.SimpleLabelItem12.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem12.TextSize = New System.Drawing.Size(66, 14)
        '
        'TabbedControlGroup5
        '
        Me.TabbedControlGroup5.CustomizationFormText = "TabbedControlGroup5"
        Me.TabbedControlGroup5.Location = New System.Drawing.Point(0, 166)
        Me.TabbedControlGroup5.Name = "TabbedControlGroup5"
        Me.TabbedControlGroup5.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.TabbedControlGroup5.SelectedTabPage = Me.LayoutControlGroup6
        Me.TabbedControlGroup5.SelectedTabPageIndex = 0
        Me.TabbedControlGroup5.Size = New System.Drawing.Size(294, 59)
        Me.TabbedControlGroup5.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup6})
        Me.TabbedControlGroup5.Text = "TabbedControlGroup5"
        '
        'LayoutControlGroup6
        '
        Me.LayoutControlGroup6.AppearanceTabPage.Header.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup6.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup6.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup6.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.LayoutControlGroup6.CaptionImage = CType(resources.GetObject("LayoutControlGroup6.CaptionImage"), System.Drawing.Image)
        Me.LayoutControlGroup6.CaptionImageIndex = 6
        Me.LayoutControlGroup6.CustomizationFormText = "Disable Trading account"
        Me.LayoutControlGroup6.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem13, Me.SimpleLabelItem11})
        Me.LayoutControlGroup6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup6.Name = "LayoutControlGroup6"
        Me.LayoutControlGroup6.Size = New System.Drawing.Size(284, 24)
        Me.LayoutControlGroup6.Text = "Trading Closure Date"
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.dteTradingClosureDt
        Me.LayoutControlItem13.CustomizationFormText = "LayoutControlItem13"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(143, 0)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(141, 24)
        Me.LayoutControlItem13.Text = "LayoutControlItem13"
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextToControlDistance = 0
        Me.LayoutControlItem13.TextVisible = False
        '
        'SimpleLabelItem11
        '
        Me.SimpleLabelItem11.AllowHotTrack = False
        Me.SimpleLabelItem11.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleLabelItem11.AppearanceItemCaption.Options.UseFont = True
        Me.SimpleLabelItem11.CustomizationFormText = "DP Closure Date"
        Me.SimpleLabelItem11.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem11.Name = "SimpleLabelItem11"
        Me.SimpleLabelItem11.Size = New System.Drawing.Size(143, 24)
        Me.SimpleLabelItem11.Text = "DP Closure Date"
        Me.SimpleLabelItem11.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem11.TextSize = New System.Drawing.Size(66, 14)
        '
        'TabbedControlGroup3
        '
        Me.TabbedControlGroup3.CustomizationFormText = "TabbedControlGroup3"
        Me.TabbedControlGroup3.Location = New System.Drawing.Point(0, 225)
        Me.TabbedControlGroup3.Name = "TabbedControlGroup3"
        Me.TabbedControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.TabbedControlGroup3.SelectedTabPage = Me.LayoutControlGroup4
        Me.TabbedControlGroup3.SelectedTabPageIndex = 0
        Me.TabbedControlGroup3.Size = New System.Drawing.Size(295, 59)
        Me.TabbedControlGroup3.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup4})
        Me.TabbedControlGroup3.Text = "TabbedControlGroup3"
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.AppearanceTabPage.Header.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup4.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup4.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup4.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.LayoutControlGroup4.CaptionImage = CType(resources.GetObject("LayoutControlGroup4.CaptionImage"), System.Drawing.Image)
        Me.LayoutControlGroup4.CaptionImageIndex = 7
        Me.LayoutControlGroup4.CustomizationFormText = "new pan number"
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem11, Me.SimpleLabelItem13})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(285, 24)
        Me.LayoutControlGroup4.Text = "new pan number"
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.ctxtNewPanNo
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(143, 0)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(142, 24)
        Me.LayoutControlItem11.Text = "LayoutControlItem11"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextToControlDistance = 0
        Me.LayoutControlItem11.TextVisible = False
        '
        'SimpleLabelItem13
        '
        Me.SimpleLabelItem13.AllowHotTrack = False
        Me.SimpleLabelItem13.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.SimpleLabelItem13.AppearanceItemCaption.Options.UseFont = True
        Me.SimpleLabelItem13.CustomizationFormText = "PAN No in Case pan not Exists"
        Me.SimpleLabelItem13.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem13.Name = "SimpleLabelItem13"
        Me.SimpleLabelItem13.Size = New System.Drawing.Size(143, 24)
        Me.SimpleLabelItem13.Text = "PAN No in Case pan not Exists"
        Me.SimpleLabelItem13.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem13.TextSize = New System.Drawing.Size(65, 14)
        '
        'TabbedControlGroup6
        '
        Me.TabbedControlGroup6.CustomizationFormText = "TabbedControlGroup6"
        Me.TabbedControlGroup6.Location = New System.Drawing.Point(295, 225)
        Me.TabbedControlGroup6.Name = "TabbedControlGroup6"
        Me.TabbedControlGroup6.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.TabbedControlGroup6.SelectedTabPage = Me.LayoutControlGroup7
        Me.TabbedControlGroup6.SelectedTabPageIndex = 0
        Me.TabbedControlGroup6.Size = New System.Drawing.Size(323, 59)
        Me.TabbedControlGroup6.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup7})
        Me.TabbedControlGroup6.Text = "TabbedControlGroup6"
        '
        'LayoutControlGroup7
        '
        Me.LayoutControlGroup7.AppearanceTabPage.Header.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup7.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup7.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup7.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.LayoutControlGroup7.CaptionImage = CType(resources.GetObject("LayoutControlGroup7.CaptionImage"), System.Drawing.Image)
        Me.LayoutControlGroup7.CaptionImageIndex = 6
        Me.LayoutControlGroup7.CustomizationFormText = "Disable PAN No"
        Me.LayoutControlGroup7.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem14, Me.EmptySpaceItem2})
        Me.LayoutControlGroup7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup7.Name = "LayoutControlGroup7"
        Me.LayoutControlGroup7.Size = New System.Drawing.Size(313, 24)
        Me.LayoutControlGroup7.Text = "Disable PAN No"
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.chkActDormAC
        Me.LayoutControlItem14.CustomizationFormText = "LayoutControlItem14"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(208, 24)
        Me.LayoutControlItem14.Text = "LayoutControlItem14"
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextToControlDistance = 0
        Me.LayoutControlItem14.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(208, 0)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(105, 24)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'TabbedControlGroup7
        '
        Me.TabbedControlGroup7.AppearanceTabPage.Header.Options.UseTextOptions = True
        Me.TabbedControlGroup7.CustomizationFormText = "TabbedControlGroup7"
        Me.TabbedControlGroup7.Location = New System.Drawing.Point(0, 107)
        Me.TabbedControlGroup7.Name = "TabbedControlGroup7"
        Me.TabbedControlGroup7.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.TabbedControlGroup7.SelectedTabPage = Me.LayoutControlGroup8
        Me.TabbedControlGroup7.SelectedTabPageIndex = 0
        Me.TabbedControlGroup7.Size = New System.Drawing.Size(618, 59)
        Me.TabbedControlGroup7.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup8})
        Me.TabbedControlGroup7.Text = "TabbedControlGroup7"
        '
        'LayoutControlGroup8
        '
        Me.LayoutControlGroup8.AppearanceTabPage.Header.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup8.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup8.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup8.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.LayoutControlGroup8.CaptionImage = CType(resources.GetObject("LayoutControlGroup8.CaptionImage"), System.Drawing.Image)
        Me.LayoutControlGroup8.CaptionImageIndex = 6
        Me.LayoutControlGroup8.CustomizationFormText = "Trading Details"
        Me.LayoutControlGroup8.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.SimpleLabelItem9, Me.LayoutControlItem9, Me.LayoutControlItem15, Me.SimpleLabelItem10})
        Me.LayoutControlGroup8.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup8.Name = "LayoutControlGroup8"
        Me.LayoutControlGroup8.Size = New System.Drawing.Size(608, 24)
        Me.LayoutControlGroup8.Text = "Trading Details"
        '
        'SimpleLabelItem9
        '
        Me.SimpleLabelItem9.AllowHotTrack = False
        Me.SimpleLabelItem9.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleLabelItem9.AppearanceItemCaption.Options.UseFont = True
        Me.SimpleLabelItem9.CustomizationFormText = "Trading Account Type"
        Me.SimpleLabelItem9.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem9.Name = "SimpleLabelItem9"
        Me.SimpleLabelItem9.Size = New System.Drawing.Size(145, 24)
        Me.SimpleLabelItem9.Text = "Trading Account Type"
        Me.SimpleLabelItem9.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem9.TextSize = New System.Drawing.Size(96, 14)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.cTxtTPAccType1
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(145, 0)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(145, 24)
        Me.LayoutControlItem9.Text = "LayoutControlItem9"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextToControlDistance = 0
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.DTPAuthorizationDate1
        Me.LayoutControlItem15.CustomizationFormText = "LayoutControlItem15"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(454, 0)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(154, 24)
        Me.LayoutControlItem15.Text = "LayoutControlItem15"
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextToControlDistance = 0
        Me.LayoutControlItem15.TextVisible = False
        '
        'SimpleLabelItem10
        '
        Me.SimpleLabelItem10.AllowHotTrack = False
        Me.SimpleLabelItem10.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleLabelItem10.AppearanceItemCaption.Options.UseFont = True
        Me.SimpleLabelItem10.CustomizationFormText = "Authorization Date"
        Me.SimpleLabelItem10.Location = New System.Drawing.Point(290, 0)
        Me.SimpleLabelItem10.Name = "SimpleLabelItem10"
        Me.SimpleLabelItem10.Size = New System.Drawing.Size(164, 24)
        Me.SimpleLabelItem10.Text = "Authorization Date"
        Me.SimpleLabelItem10.TextSize = New System.Drawing.Size(96, 14)
        '
        'SimpleLabelItem6
        '
        Me.SimpleLabelItem6.AllowHotTrack = False
        Me.SimpleLabelItem6.CustomizationFormText = "PAN details of Third Party"
        Me.SimpleLabelItem6.Location = New System.Drawing.Point(0, 110)
        Me.SimpleLabelItem6.Name = "SimpleLabelItem6"
        Me.SimpleLabelItem6.Size = New System.Drawing.Size(731, 20)
        Me.SimpleLabelItem6.Text = "PAN details of Third Party"
        Me.SimpleLabelItem6.TextSize = New System.Drawing.Size(126, 18)
        '
        'UCThirdPartyRequest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Margin = New System.Windows.Forms.Padding(3)
        Me.Name = "UCThirdPartyRequest"
        Me.Size = New System.Drawing.Size(639, 341)
        Me.Controls.SetChildIndex(Me.LayoutControl1, 0)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.DTPAuthorizationDate1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DTPAuthorizationDate1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtTPAccType1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConPoa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwPoa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repCboHolder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repImgCboPoaType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repimgpoaoptiontype, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repLookUpPoaId, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repdteActDeact.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repdteActDeact, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repChkDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repcbopoaoptiontype, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkActDormAC.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteTradingClosureDt.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteTradingClosureDt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteDPClosureDt.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteDPClosureDt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNewPanNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtThirdPartyRelation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtThirdPartyPan.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtThirdPartyPhone.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtThirdPartyMobile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtThirdPartyName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroup6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroup7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CcmdxValidationProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CcmdxValidationProvider2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
