Partial Class FrmCDSLBranchMaster
    Inherits FrmCDSLBase

#Region " Windows Form Designer generated code "
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCDSLBranchMaster))
        Me.LayCtrlBranch = New DevExpress.XtraLayout.LayoutControl
        Me.ctxtEmailId = New DevExpress.XtraEditors.TextEdit
        Me.ntxtFaxNo = New DevExpress.XtraEditors.TextEdit
        Me.ctxtCountry = New DevExpress.XtraEditors.TextEdit
        Me.ntxtPinCode = New DevExpress.XtraEditors.TextEdit
        Me.ctxtState = New DevExpress.XtraEditors.TextEdit
        Me.ctxtCity = New DevExpress.XtraEditors.TextEdit
        Me.ntxtTelNo = New DevExpress.XtraEditors.TextEdit
        Me.leRegionCode = New DevExpress.XtraEditors.LookUpEdit
        Me.grConFirmDetails = New DevExpress.XtraGrid.GridControl
        Me.grVwFirmDetails = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.ColSelect = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepChkSelect = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.ColDPCode = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.ColFirmNo = New DevExpress.XtraGrid.Columns.GridColumn
        Me.ctxtAdd3 = New DevExpress.XtraEditors.TextEdit
        Me.ctxtAdd2 = New DevExpress.XtraEditors.TextEdit
        Me.ctxtAdd1 = New DevExpress.XtraEditors.TextEdit
        Me.ctxtBranchName = New DevExpress.XtraEditors.TextEdit
        Me.ctxtBranchCode = New DevExpress.XtraEditors.TextEdit
        Me.chkCboEditFirmNo = New DevExpress.XtraEditors.CheckedComboBoxEdit
        Me.imageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayCtrlRootGrp = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.TabbedControlGroup1 = New DevExpress.XtraLayout.TabbedControlGroup
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem
        Me.SimpleLabelItem5 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.layitemCity = New DevExpress.XtraLayout.LayoutControlItem
        Me.layitemState = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem
        Me.layitemCountry = New DevExpress.XtraLayout.LayoutControlItem
        Me.SimpleLabelItem9 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.SimpleLabelItem10 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.SimpleLabelItem11 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.SimpleLabelItem12 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem
        Me.SimpleSeparator1 = New DevExpress.XtraLayout.SimpleSeparator
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem
        Me.SimpleLabelItem7 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.SimpleLabelItem3 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.SimpleLabelItem6 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.SimpleLabelItem8 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.SimpleLabelItem4 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem
        Me.SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.SimpleLabelItem2 = New DevExpress.XtraLayout.SimpleLabelItem
        Me.grconDPDetails = New DevExpress.XtraGrid.GridControl
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainPanel.SuspendLayout()
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayCtrlBranch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayCtrlBranch.SuspendLayout()
        CType(Me.ctxtEmailId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtFaxNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCountry.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtPinCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtState.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtTelNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leRegionCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConFirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwFirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAdd3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAdd2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAdd1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBranchName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBranchCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCboEditFirmNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayCtrlRootGrp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layitemCity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layitemState, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layitemCountry, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconDPDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StyleController
        '
        Me.StyleController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceFocused.Options.UseBackColor = True
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.LayCtrlBranch)
        Me.MainPanel.Size = New System.Drawing.Size(691, 426)
        Me.MainPanel.Controls.SetChildIndex(Me.grConAllData, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.LayCtrlBranch, 0)
        '
        'grConAllData
        '
        Me.grConAllData.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConAllData.Location = New System.Drawing.Point(2, 252)
        Me.grConAllData.Size = New System.Drawing.Size(687, 172)
        '
        'LayCtrlBranch
        '
        Me.LayCtrlBranch.Controls.Add(Me.ctxtEmailId)
        Me.LayCtrlBranch.Controls.Add(Me.ntxtFaxNo)
        Me.LayCtrlBranch.Controls.Add(Me.ctxtCountry)
        Me.LayCtrlBranch.Controls.Add(Me.ntxtPinCode)
        Me.LayCtrlBranch.Controls.Add(Me.ctxtState)
        Me.LayCtrlBranch.Controls.Add(Me.ctxtCity)
        Me.LayCtrlBranch.Controls.Add(Me.ntxtTelNo)
        Me.LayCtrlBranch.Controls.Add(Me.leRegionCode)
        Me.LayCtrlBranch.Controls.Add(Me.grConFirmDetails)
        Me.LayCtrlBranch.Controls.Add(Me.ctxtAdd3)
        Me.LayCtrlBranch.Controls.Add(Me.ctxtAdd2)
        Me.LayCtrlBranch.Controls.Add(Me.ctxtAdd1)
        Me.LayCtrlBranch.Controls.Add(Me.ctxtBranchName)
        Me.LayCtrlBranch.Controls.Add(Me.ctxtBranchCode)
        Me.LayCtrlBranch.Controls.Add(Me.chkCboEditFirmNo)
        Me.LayCtrlBranch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayCtrlBranch.Images = Me.imageCollection1
        Me.LayCtrlBranch.Location = New System.Drawing.Point(2, 2)
        Me.LayCtrlBranch.Margin = New System.Windows.Forms.Padding(2)
        Me.LayCtrlBranch.Name = "LayCtrlBranch"
        Me.LayCtrlBranch.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(595, 97, 250, 350))
        Me.LayCtrlBranch.OptionsFocus.AllowFocusTabbedGroups = False
        Me.LayCtrlBranch.Root = Me.LayCtrlRootGrp
        Me.LayCtrlBranch.Size = New System.Drawing.Size(687, 250)
        Me.LayCtrlBranch.StyleController = Me.StyleController
        Me.LayCtrlBranch.TabIndex = 19
        Me.LayCtrlBranch.Text = "LayCtrlBranch"
        '
        'ctxtEmailId
        '
        Me.ctxtEmailId.Location = New System.Drawing.Point(117, 120)
        Me.ctxtEmailId.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtEmailId.Name = "ctxtEmailId"
        Me.ctxtEmailId.Properties.EditFormat.FormatString = "g"
        Me.ctxtEmailId.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.ctxtEmailId.Properties.Mask.AutoComplete = DevExpress.XtraEditors.Mask.AutoCompleteType.None
        Me.ctxtEmailId.Properties.Mask.EditMask = "\w+([-+.]\w+)*@\w+([-.]\w+)*\.\w+([-.]\w+)*"
        Me.ctxtEmailId.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ctxtEmailId.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ctxtEmailId.Properties.MaxLength = 40
        Me.ctxtEmailId.Size = New System.Drawing.Size(353, 18)
        Me.ctxtEmailId.StyleController = Me.LayCtrlBranch
        Me.ctxtEmailId.TabIndex = 8
        '
        'ntxtFaxNo
        '
        Me.ntxtFaxNo.Location = New System.Drawing.Point(358, 98)
        Me.ntxtFaxNo.Margin = New System.Windows.Forms.Padding(2)
        Me.ntxtFaxNo.Name = "ntxtFaxNo"
        Me.ntxtFaxNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ntxtFaxNo.Properties.MaxLength = 17
        Me.ntxtFaxNo.Properties.Tag = "TextMandatory"
        Me.ntxtFaxNo.Size = New System.Drawing.Size(112, 18)
        Me.ntxtFaxNo.StyleController = Me.LayCtrlBranch
        Me.ntxtFaxNo.TabIndex = 7
        '
        'ctxtCountry
        '
        Me.ctxtCountry.Location = New System.Drawing.Point(342, 262)
        Me.ctxtCountry.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtCountry.Name = "ctxtCountry"
        Me.ctxtCountry.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtCountry.Properties.Appearance.Options.UseFont = True
        Me.ctxtCountry.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCountry.Properties.Tag = "TextMandatory"
        Me.ctxtCountry.Size = New System.Drawing.Size(123, 18)
        Me.ctxtCountry.StyleController = Me.LayCtrlBranch
        Me.ctxtCountry.TabIndex = 15
        '
        'ntxtPinCode
        '
        Me.ntxtPinCode.Location = New System.Drawing.Point(342, 240)
        Me.ntxtPinCode.Margin = New System.Windows.Forms.Padding(2)
        Me.ntxtPinCode.Name = "ntxtPinCode"
        Me.ntxtPinCode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ntxtPinCode.Properties.Appearance.Options.UseFont = True
        Me.ntxtPinCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ntxtPinCode.Properties.MaxLength = 6
        Me.ntxtPinCode.Size = New System.Drawing.Size(123, 18)
        Me.ntxtPinCode.StyleController = Me.LayCtrlBranch
        Me.ntxtPinCode.TabIndex = 13
        '
        'ctxtState
        '
        Me.ctxtState.Location = New System.Drawing.Point(116, 262)
        Me.ctxtState.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtState.Name = "ctxtState"
        Me.ctxtState.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtState.Properties.Appearance.Options.UseFont = True
        Me.ctxtState.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtState.Properties.Tag = "TextMandatory"
        Me.ctxtState.Size = New System.Drawing.Size(136, 18)
        Me.ctxtState.StyleController = Me.LayCtrlBranch
        Me.ctxtState.TabIndex = 14
        '
        'ctxtCity
        '
        Me.ctxtCity.Location = New System.Drawing.Point(116, 240)
        Me.ctxtCity.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtCity.Name = "ctxtCity"
        Me.ctxtCity.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtCity.Properties.Appearance.Options.UseFont = True
        Me.ctxtCity.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCity.Properties.MaxLength = 40
        Me.ctxtCity.Properties.Tag = "TextMandatory"
        Me.ctxtCity.Size = New System.Drawing.Size(136, 18)
        Me.ctxtCity.StyleController = Me.LayCtrlBranch
        Me.ctxtCity.TabIndex = 12
        '
        'ntxtTelNo
        '
        Me.ntxtTelNo.Location = New System.Drawing.Point(117, 98)
        Me.ntxtTelNo.Margin = New System.Windows.Forms.Padding(2)
        Me.ntxtTelNo.Name = "ntxtTelNo"
        Me.ntxtTelNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ntxtTelNo.Properties.MaxLength = 17
        Me.ntxtTelNo.Properties.Tag = "TextMandatory"
        Me.ntxtTelNo.Size = New System.Drawing.Size(134, 18)
        Me.ntxtTelNo.StyleController = Me.LayCtrlBranch
        Me.ntxtTelNo.TabIndex = 6
        '
        'leRegionCode
        '
        Me.leRegionCode.Location = New System.Drawing.Point(358, 32)
        Me.leRegionCode.Margin = New System.Windows.Forms.Padding(2)
        Me.leRegionCode.Name = "leRegionCode"
        Me.leRegionCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leRegionCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.leRegionCode.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("RegionCode", "Id"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("LT_Description", "Region Code", 30, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.leRegionCode.Properties.DisplayMember = "LT_Description"
        Me.leRegionCode.Properties.NullText = ""
        Me.leRegionCode.Properties.PopupWidth = 60
        Me.leRegionCode.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leRegionCode.Properties.ValueMember = "RegionCode"
        Me.leRegionCode.Size = New System.Drawing.Size(112, 18)
        Me.leRegionCode.StyleController = Me.LayCtrlBranch
        Me.leRegionCode.TabIndex = 2
        '
        'grConFirmDetails
        '
        Me.grConFirmDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConFirmDetails.Location = New System.Drawing.Point(479, 56)
        Me.grConFirmDetails.MainView = Me.grVwFirmDetails
        Me.grConFirmDetails.Margin = New System.Windows.Forms.Padding(2)
        Me.grConFirmDetails.Name = "grConFirmDetails"
        Me.grConFirmDetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepChkSelect})
        Me.grConFirmDetails.Size = New System.Drawing.Size(178, 230)
        Me.grConFirmDetails.TabIndex = 3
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
        Me.ColSelect.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColSelect.AppearanceCell.Options.UseFont = True
        Me.ColSelect.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColSelect.AppearanceHeader.Options.UseFont = True
        Me.ColSelect.AppearanceHeader.Options.UseTextOptions = True
        Me.ColSelect.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColSelect.Caption = "Sel"
        Me.ColSelect.ColumnEdit = Me.RepChkSelect
        Me.ColSelect.FieldName = "Select"
        Me.ColSelect.Name = "ColSelect"
        Me.ColSelect.Visible = True
        Me.ColSelect.VisibleIndex = 0
        Me.ColSelect.Width = 489
        '
        'RepChkSelect
        '
        Me.RepChkSelect.AutoHeight = False
        Me.RepChkSelect.Caption = ""
        Me.RepChkSelect.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Standard
        Me.RepChkSelect.Name = "RepChkSelect"
        Me.RepChkSelect.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.RepChkSelect.ValueChecked = "1"
        Me.RepChkSelect.ValueGrayed = "0"
        Me.RepChkSelect.ValueUnchecked = "0"
        '
        'ColDPCode
        '
        Me.ColDPCode.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColDPCode.AppearanceCell.Options.UseFont = True
        Me.ColDPCode.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColDPCode.AppearanceHeader.Options.UseFont = True
        Me.ColDPCode.AppearanceHeader.Options.UseTextOptions = True
        Me.ColDPCode.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColDPCode.Caption = "DP Code"
        Me.ColDPCode.FieldName = "DPCode"
        Me.ColDPCode.Name = "ColDPCode"
        Me.ColDPCode.OptionsColumn.AllowEdit = False
        Me.ColDPCode.Visible = True
        Me.ColDPCode.VisibleIndex = 1
        Me.ColDPCode.Width = 691
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn3.AppearanceCell.Options.UseFont = True
        Me.GridColumn3.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn3.AppearanceHeader.Options.UseFont = True
        Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.Caption = "Firm Name"
        Me.GridColumn3.FieldName = "Firm_BranchName"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowEdit = False
        Me.GridColumn3.Width = 163
        '
        'ColFirmNo
        '
        Me.ColFirmNo.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColFirmNo.AppearanceCell.Options.UseFont = True
        Me.ColFirmNo.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColFirmNo.AppearanceHeader.Options.UseFont = True
        Me.ColFirmNo.Caption = "Firm No"
        Me.ColFirmNo.FieldName = "FirmNo"
        Me.ColFirmNo.Name = "ColFirmNo"
        Me.ColFirmNo.OptionsColumn.AllowEdit = False
        '
        'ctxtAdd3
        '
        Me.ctxtAdd3.Location = New System.Drawing.Point(116, 218)
        Me.ctxtAdd3.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtAdd3.Name = "ctxtAdd3"
        Me.ctxtAdd3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAdd3.Properties.Appearance.Options.UseFont = True
        Me.ctxtAdd3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAdd3.Properties.MaxLength = 40
        Me.ctxtAdd3.Size = New System.Drawing.Size(349, 18)
        Me.ctxtAdd3.StyleController = Me.LayCtrlBranch
        Me.ctxtAdd3.TabIndex = 11
        '
        'ctxtAdd2
        '
        Me.ctxtAdd2.Location = New System.Drawing.Point(116, 196)
        Me.ctxtAdd2.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtAdd2.Name = "ctxtAdd2"
        Me.ctxtAdd2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAdd2.Properties.Appearance.Options.UseFont = True
        Me.ctxtAdd2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAdd2.Properties.MaxLength = 40
        Me.ctxtAdd2.Size = New System.Drawing.Size(349, 18)
        Me.ctxtAdd2.StyleController = Me.LayCtrlBranch
        Me.ctxtAdd2.TabIndex = 10
        '
        'ctxtAdd1
        '
        Me.ctxtAdd1.Location = New System.Drawing.Point(116, 174)
        Me.ctxtAdd1.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtAdd1.Name = "ctxtAdd1"
        Me.ctxtAdd1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAdd1.Properties.Appearance.Options.UseFont = True
        Me.ctxtAdd1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAdd1.Properties.MaxLength = 40
        Me.ctxtAdd1.Size = New System.Drawing.Size(349, 18)
        Me.ctxtAdd1.StyleController = Me.LayCtrlBranch
        Me.ctxtAdd1.TabIndex = 9
        '
        'ctxtBranchName
        '
        Me.ctxtBranchName.Location = New System.Drawing.Point(117, 76)
        Me.ctxtBranchName.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtBranchName.Name = "ctxtBranchName"
        Me.ctxtBranchName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBranchName.Properties.MaxLength = 40
        Me.ctxtBranchName.Properties.Tag = "TextMandatory"
        Me.ctxtBranchName.Size = New System.Drawing.Size(353, 18)
        Me.ctxtBranchName.StyleController = Me.LayCtrlBranch
        Me.ctxtBranchName.TabIndex = 5
        '
        'ctxtBranchCode
        '
        Me.ctxtBranchCode.Location = New System.Drawing.Point(117, 54)
        Me.ctxtBranchCode.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtBranchCode.Name = "ctxtBranchCode"
        Me.ctxtBranchCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBranchCode.Properties.MaxLength = 10
        Me.ctxtBranchCode.Size = New System.Drawing.Size(353, 18)
        Me.ctxtBranchCode.StyleController = Me.LayCtrlBranch
        Me.ctxtBranchCode.TabIndex = 4
        '
        'chkCboEditFirmNo
        '
        Me.chkCboEditFirmNo.Location = New System.Drawing.Point(117, 32)
        Me.chkCboEditFirmNo.Margin = New System.Windows.Forms.Padding(2)
        Me.chkCboEditFirmNo.Name = "chkCboEditFirmNo"
        Me.chkCboEditFirmNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.chkCboEditFirmNo.Size = New System.Drawing.Size(134, 18)
        Me.chkCboEditFirmNo.StyleController = Me.LayCtrlBranch
        Me.chkCboEditFirmNo.TabIndex = 0
        '
        'imageCollection1
        '
        Me.imageCollection1.ImageStream = CType(resources.GetObject("imageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imageCollection1.Images.SetKeyName(5, "greenpayment.png")
        '
        'LayCtrlRootGrp
        '
        Me.LayCtrlRootGrp.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.LayCtrlRootGrp.AppearanceGroup.Options.UseFont = True
        Me.LayCtrlRootGrp.CustomizationFormText = "LayCtrlRootGrp"
        Me.LayCtrlRootGrp.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayCtrlRootGrp.GroupBordersVisible = False
        Me.LayCtrlRootGrp.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup1})
        Me.LayCtrlRootGrp.Name = "Root"
        Me.LayCtrlRootGrp.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayCtrlRootGrp.Size = New System.Drawing.Size(670, 299)
        Me.LayCtrlRootGrp.TextVisible = False
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup1.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup1.AppearanceTabPage.Header.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup1.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup1.CaptionImageOptions.Image = CType(resources.GetObject("LayoutControlGroup1.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.LayoutControlGroup1.CaptionImageOptions.ImageIndex = 3
        Me.LayoutControlGroup1.CustomizationFormText = "Details"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlGroup2, Me.TabbedControlGroup1, Me.LayoutControlItem3, Me.SimpleSeparator1, Me.LayoutControlItem13, Me.LayoutControlItem14, Me.LayoutControlItem15, Me.SimpleLabelItem7, Me.SimpleLabelItem3, Me.SimpleLabelItem6, Me.SimpleLabelItem8, Me.SimpleLabelItem4, Me.LayoutControlItem4, Me.SimpleLabelItem1, Me.SimpleLabelItem2})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(666, 295)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlGroup1.Text = "Branch Details"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.chkCboEditFirmNo
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(109, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(138, 22)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ctxtBranchCode
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(109, 22)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(357, 22)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "Associate Firm"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem5})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(466, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(192, 263)
        Me.LayoutControlGroup2.Text = "Associate Firm"
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.grConFirmDetails
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(182, 234)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'TabbedControlGroup1
        '
        Me.TabbedControlGroup1.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TabbedControlGroup1.AppearanceGroup.Options.UseFont = True
        Me.TabbedControlGroup1.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabbedControlGroup1.AppearanceItemCaption.Options.UseFont = True
        Me.TabbedControlGroup1.AppearanceTabPage.Header.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.TabbedControlGroup1.AppearanceTabPage.Header.Options.UseFont = True
        Me.TabbedControlGroup1.CustomizationFormText = "TabbedControlGroup1"
        Me.TabbedControlGroup1.Location = New System.Drawing.Point(0, 112)
        Me.TabbedControlGroup1.Name = "TabbedControlGroup1"
        Me.TabbedControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.TabbedControlGroup1.SelectedTabPage = Me.LayoutControlGroup3
        Me.TabbedControlGroup1.Size = New System.Drawing.Size(466, 151)
        Me.TabbedControlGroup1.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup3})
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup3.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup3.AppearanceTabPage.Header.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup3.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup3.CaptionImageOptions.Image = CType(resources.GetObject("LayoutControlGroup3.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.LayoutControlGroup3.CaptionImageOptions.ImageIndex = 1
        Me.LayoutControlGroup3.CustomizationFormText = "Address"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem6, Me.LayoutControlItem8, Me.LayoutControlItem10, Me.SimpleLabelItem5, Me.EmptySpaceItem2, Me.EmptySpaceItem3, Me.layitemCity, Me.layitemState, Me.LayoutControlItem11, Me.layitemCountry, Me.SimpleLabelItem9, Me.SimpleLabelItem10, Me.SimpleLabelItem11, Me.SimpleLabelItem12, Me.EmptySpaceItem1, Me.EmptySpaceItem4})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 4, 4)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(456, 116)
        Me.LayoutControlGroup3.Text = "Address"
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.ctxtAdd1
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(103, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(353, 22)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.ctxtAdd3
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(103, 44)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(353, 22)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.ctxtAdd2
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(103, 22)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(353, 22)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextVisible = False
        '
        'SimpleLabelItem5
        '
        Me.SimpleLabelItem5.AllowHotTrack = False
        Me.SimpleLabelItem5.CustomizationFormText = "SimpleLabelItem5"
        Me.SimpleLabelItem5.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem5.Name = "SimpleLabelItem5"
        Me.SimpleLabelItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem5.Size = New System.Drawing.Size(103, 22)
        Me.SimpleLabelItem5.Text = "Address 1"
        Me.SimpleLabelItem5.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem5.TextSize = New System.Drawing.Size(48, 14)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 22)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(103, 22)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 44)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(103, 22)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'layitemCity
        '
        Me.layitemCity.Control = Me.ctxtCity
        Me.layitemCity.CustomizationFormText = "City"
        Me.layitemCity.Location = New System.Drawing.Point(103, 66)
        Me.layitemCity.Name = "layitemCity"
        Me.layitemCity.Size = New System.Drawing.Size(140, 22)
        Me.layitemCity.TextSize = New System.Drawing.Size(0, 0)
        Me.layitemCity.TextVisible = False
        '
        'layitemState
        '
        Me.layitemState.Control = Me.ctxtState
        Me.layitemState.CustomizationFormText = "State"
        Me.layitemState.Location = New System.Drawing.Point(103, 88)
        Me.layitemState.Name = "layitemState"
        Me.layitemState.Size = New System.Drawing.Size(140, 28)
        Me.layitemState.TextSize = New System.Drawing.Size(0, 0)
        Me.layitemState.TextVisible = False
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.ntxtPinCode
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(329, 66)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(127, 22)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextVisible = False
        '
        'layitemCountry
        '
        Me.layitemCountry.Control = Me.ctxtCountry
        Me.layitemCountry.CustomizationFormText = "Country"
        Me.layitemCountry.Location = New System.Drawing.Point(329, 88)
        Me.layitemCountry.Name = "layitemCountry"
        Me.layitemCountry.Size = New System.Drawing.Size(127, 28)
        Me.layitemCountry.TextSize = New System.Drawing.Size(0, 0)
        Me.layitemCountry.TextVisible = False
        '
        'SimpleLabelItem9
        '
        Me.SimpleLabelItem9.AllowHotTrack = False
        Me.SimpleLabelItem9.CustomizationFormText = "SimpleLabelItem9"
        Me.SimpleLabelItem9.Location = New System.Drawing.Point(0, 66)
        Me.SimpleLabelItem9.Name = "SimpleLabelItem9"
        Me.SimpleLabelItem9.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem9.Size = New System.Drawing.Size(103, 22)
        Me.SimpleLabelItem9.Text = "City"
        Me.SimpleLabelItem9.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem9.TextSize = New System.Drawing.Size(24, 14)
        '
        'SimpleLabelItem10
        '
        Me.SimpleLabelItem10.AllowHotTrack = False
        Me.SimpleLabelItem10.CustomizationFormText = "Pin Code"
        Me.SimpleLabelItem10.Location = New System.Drawing.Point(243, 66)
        Me.SimpleLabelItem10.Name = "SimpleLabelItem10"
        Me.SimpleLabelItem10.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem10.Size = New System.Drawing.Size(86, 22)
        Me.SimpleLabelItem10.Text = "Pin Code"
        Me.SimpleLabelItem10.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem10.TextSize = New System.Drawing.Size(47, 14)
        '
        'SimpleLabelItem11
        '
        Me.SimpleLabelItem11.AllowHotTrack = False
        Me.SimpleLabelItem11.CustomizationFormText = "SimpleLabelItem11"
        Me.SimpleLabelItem11.Location = New System.Drawing.Point(243, 88)
        Me.SimpleLabelItem11.Name = "SimpleLabelItem11"
        Me.SimpleLabelItem11.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem11.Size = New System.Drawing.Size(86, 18)
        Me.SimpleLabelItem11.Text = "Country"
        Me.SimpleLabelItem11.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem11.TextSize = New System.Drawing.Size(48, 14)
        '
        'SimpleLabelItem12
        '
        Me.SimpleLabelItem12.AllowHotTrack = False
        Me.SimpleLabelItem12.CustomizationFormText = "SimpleLabelItem12"
        Me.SimpleLabelItem12.Location = New System.Drawing.Point(0, 88)
        Me.SimpleLabelItem12.Name = "SimpleLabelItem12"
        Me.SimpleLabelItem12.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem12.Size = New System.Drawing.Size(103, 18)
        Me.SimpleLabelItem12.Text = "State"
        Me.SimpleLabelItem12.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem12.TextSize = New System.Drawing.Size(32, 14)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 106)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(103, 10)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(243, 106)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(86, 10)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ctxtBranchName
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(109, 44)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(357, 22)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'SimpleSeparator1
        '
        Me.SimpleSeparator1.AllowHotTrack = False
        Me.SimpleSeparator1.CustomizationFormText = "SimpleSeparator1"
        Me.SimpleSeparator1.Location = New System.Drawing.Point(0, 110)
        Me.SimpleSeparator1.Name = "SimpleSeparator1"
        Me.SimpleSeparator1.Size = New System.Drawing.Size(466, 2)
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.ntxtTelNo
        Me.LayoutControlItem13.CustomizationFormText = "LayoutControlItem13"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(109, 66)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(138, 22)
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextVisible = False
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.ntxtFaxNo
        Me.LayoutControlItem14.CustomizationFormText = "LayoutControlItem14"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(350, 66)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(116, 22)
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextVisible = False
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.ctxtEmailId
        Me.LayoutControlItem15.CustomizationFormText = "LayoutControlItem15"
        Me.LayoutControlItem15.Location = New System.Drawing.Point(109, 88)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(357, 22)
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextVisible = False
        '
        'SimpleLabelItem7
        '
        Me.SimpleLabelItem7.AllowHotTrack = False
        Me.SimpleLabelItem7.CustomizationFormText = "SimpleLabelItem7"
        Me.SimpleLabelItem7.Location = New System.Drawing.Point(247, 66)
        Me.SimpleLabelItem7.Name = "SimpleLabelItem7"
        Me.SimpleLabelItem7.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem7.Size = New System.Drawing.Size(103, 22)
        Me.SimpleLabelItem7.Text = "Fax No "
        Me.SimpleLabelItem7.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem7.TextSize = New System.Drawing.Size(42, 14)
        '
        'SimpleLabelItem3
        '
        Me.SimpleLabelItem3.AllowHotTrack = False
        Me.SimpleLabelItem3.CustomizationFormText = "Firm No"
        Me.SimpleLabelItem3.Location = New System.Drawing.Point(0, 44)
        Me.SimpleLabelItem3.Name = "SimpleLabelItem3"
        Me.SimpleLabelItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem3.Size = New System.Drawing.Size(109, 22)
        Me.SimpleLabelItem3.Text = "Branch Name "
        Me.SimpleLabelItem3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem3.TextSize = New System.Drawing.Size(81, 14)
        '
        'SimpleLabelItem6
        '
        Me.SimpleLabelItem6.AllowHotTrack = False
        Me.SimpleLabelItem6.CustomizationFormText = "SimpleLabelItem6"
        Me.SimpleLabelItem6.Location = New System.Drawing.Point(0, 66)
        Me.SimpleLabelItem6.Name = "SimpleLabelItem6"
        Me.SimpleLabelItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem6.Size = New System.Drawing.Size(109, 22)
        Me.SimpleLabelItem6.Text = "Telephone No"
        Me.SimpleLabelItem6.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem6.TextSize = New System.Drawing.Size(39, 14)
        '
        'SimpleLabelItem8
        '
        Me.SimpleLabelItem8.AllowHotTrack = False
        Me.SimpleLabelItem8.CustomizationFormText = "SimpleLabelItem8"
        Me.SimpleLabelItem8.Location = New System.Drawing.Point(0, 88)
        Me.SimpleLabelItem8.Name = "SimpleLabelItem8"
        Me.SimpleLabelItem8.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem8.Size = New System.Drawing.Size(109, 22)
        Me.SimpleLabelItem8.Text = "E-Mail Id"
        Me.SimpleLabelItem8.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem8.TextSize = New System.Drawing.Size(50, 14)
        '
        'SimpleLabelItem4
        '
        Me.SimpleLabelItem4.AllowHotTrack = False
        Me.SimpleLabelItem4.CustomizationFormText = "SimpleLabelItem4"
        Me.SimpleLabelItem4.Location = New System.Drawing.Point(247, 0)
        Me.SimpleLabelItem4.Name = "SimpleLabelItem4"
        Me.SimpleLabelItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem4.Size = New System.Drawing.Size(103, 22)
        Me.SimpleLabelItem4.Text = "Region Code"
        Me.SimpleLabelItem4.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem4.TextSize = New System.Drawing.Size(80, 14)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.leRegionCode
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(350, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(116, 22)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'SimpleLabelItem1
        '
        Me.SimpleLabelItem1.AllowHotTrack = False
        Me.SimpleLabelItem1.CustomizationFormText = "Firm No"
        Me.SimpleLabelItem1.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem1.Name = "SimpleLabelItem1"
        Me.SimpleLabelItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem1.Size = New System.Drawing.Size(109, 22)
        Me.SimpleLabelItem1.Text = "DP Code"
        Me.SimpleLabelItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem1.TextSize = New System.Drawing.Size(33, 14)
        '
        'SimpleLabelItem2
        '
        Me.SimpleLabelItem2.AllowHotTrack = False
        Me.SimpleLabelItem2.CustomizationFormText = "Firm No"
        Me.SimpleLabelItem2.Location = New System.Drawing.Point(0, 22)
        Me.SimpleLabelItem2.Name = "SimpleLabelItem2"
        Me.SimpleLabelItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem2.Size = New System.Drawing.Size(109, 22)
        Me.SimpleLabelItem2.Text = "Branch Code "
        Me.SimpleLabelItem2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem2.TextSize = New System.Drawing.Size(76, 14)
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
        'FrmCDSLBranchMaster
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 11.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(691, 481)
        Me.MaximumSize = New System.Drawing.Size(799, 644)
        Me.Name = "FrmCDSLBranchMaster"
        Me.Text = "Branch Code"
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainPanel.ResumeLayout(False)
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayCtrlBranch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayCtrlBranch.ResumeLayout(False)
        CType(Me.ctxtEmailId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtFaxNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCountry.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtPinCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtState.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtTelNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leRegionCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConFirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwFirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAdd3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAdd2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAdd1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBranchName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBranchCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCboEditFirmNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayCtrlRootGrp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabbedControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layitemCity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layitemState, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layitemCountry, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconDPDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
