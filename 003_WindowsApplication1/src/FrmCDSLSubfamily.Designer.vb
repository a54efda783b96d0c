<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCDSLSubFamily
    Inherits WindowsApplication1.FrmCDSLBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCDSLSubFamily))
        Me.LayCtrlSubFamily = New DevExpress.XtraLayout.LayoutControl()
        Me.grConFirmDetails = New DevExpress.XtraGrid.GridControl()
        Me.grVwFirmDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ColSelect = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepChkSelect = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.ColDPCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColFirmNo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ntxtPinCode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAdd3 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtState = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtCity = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAdd2 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtCountry = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAdd1 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtSubFamilyName = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtSubFamilyCode = New DevExpress.XtraEditors.TextEdit()
        Me.chkCboEditFirmNo = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.leFamilyCode = New DevExpress.XtraEditors.LookUpEdit()
        Me.imageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayCtrlRootGrp = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TabbedControlGroup1 = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layitemCity = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layitemState = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layitemCountry = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem5 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem8 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem9 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem10 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem11 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem2 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem3 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleSeparator1 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.SimpleLabelItem4 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.grconDPDetails = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainPanel.SuspendLayout()
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayCtrlSubFamily, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayCtrlSubFamily.SuspendLayout()
        CType(Me.grConFirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwFirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtPinCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAdd3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtState.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAdd2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCountry.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAdd1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtSubFamilyName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtSubFamilyCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCboEditFirmNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leFamilyCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.layitemCity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layitemState, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layitemCountry, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconDPDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StyleController
        '
        Me.StyleController.Appearance.Font = New System.Drawing.Font(resources.GetString("StyleController.Appearance.Font"), 7.8!)
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font(resources.GetString("StyleController.AppearanceDisabled.Font"), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font(resources.GetString("StyleController.AppearanceDropDown.Font"), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font(resources.GetString("StyleController.AppearanceDropDownHeader.Font"), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font(resources.GetString("StyleController.AppearanceFocused.Font"), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceFocused.Options.UseBackColor = True
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font(resources.GetString("StyleController.AppearanceReadOnly.Font"), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.LayCtrlSubFamily)
        Me.MainPanel.Size = New System.Drawing.Size(672, 437)
        Me.MainPanel.Controls.SetChildIndex(Me.grConAllData, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.LayCtrlSubFamily, 0)
        '
        'grConAllData
        '
        Me.grConAllData.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConAllData.Location = New System.Drawing.Point(2, 304)
        Me.grConAllData.Size = New System.Drawing.Size(668, 131)
        '
        'LayCtrlSubFamily
        '
        Me.LayCtrlSubFamily.Controls.Add(Me.grConFirmDetails)
        Me.LayCtrlSubFamily.Controls.Add(Me.ntxtPinCode)
        Me.LayCtrlSubFamily.Controls.Add(Me.ctxtAdd3)
        Me.LayCtrlSubFamily.Controls.Add(Me.ctxtState)
        Me.LayCtrlSubFamily.Controls.Add(Me.ctxtCity)
        Me.LayCtrlSubFamily.Controls.Add(Me.ctxtAdd2)
        Me.LayCtrlSubFamily.Controls.Add(Me.ctxtCountry)
        Me.LayCtrlSubFamily.Controls.Add(Me.ctxtAdd1)
        Me.LayCtrlSubFamily.Controls.Add(Me.ctxtSubFamilyName)
        Me.LayCtrlSubFamily.Controls.Add(Me.ctxtSubFamilyCode)
        Me.LayCtrlSubFamily.Controls.Add(Me.chkCboEditFirmNo)
        Me.LayCtrlSubFamily.Controls.Add(Me.leFamilyCode)
        Me.LayCtrlSubFamily.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayCtrlSubFamily.Images = Me.imageCollection1
        Me.LayCtrlSubFamily.Location = New System.Drawing.Point(2, 2)
        Me.LayCtrlSubFamily.Margin = New System.Windows.Forms.Padding(2)
        Me.LayCtrlSubFamily.Name = "LayCtrlSubFamily"
        Me.LayCtrlSubFamily.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(750, 100, 250, 350)
        Me.LayCtrlSubFamily.OptionsFocus.AllowFocusTabbedGroups = False
        Me.LayCtrlSubFamily.Root = Me.LayCtrlRootGrp
        Me.LayCtrlSubFamily.Size = New System.Drawing.Size(668, 302)
        Me.LayCtrlSubFamily.StyleController = Me.StyleController
        Me.LayCtrlSubFamily.TabIndex = 19
        Me.LayCtrlSubFamily.Text = "LayCtrlSubFamily"
        '
        'grConFirmDetails
        '
        Me.grConFirmDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConFirmDetails.Location = New System.Drawing.Point(463, 55)
        Me.grConFirmDetails.MainView = Me.grVwFirmDetails
        Me.grConFirmDetails.Margin = New System.Windows.Forms.Padding(2)
        Me.grConFirmDetails.Name = "grConFirmDetails"
        Me.grConFirmDetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepChkSelect})
        Me.grConFirmDetails.Size = New System.Drawing.Size(192, 234)
        Me.grConFirmDetails.TabIndex = 2
        Me.grConFirmDetails.TabStop = False
        Me.grConFirmDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwFirmDetails})
        '
        'grVwFirmDetails
        '
        Me.grVwFirmDetails.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ColSelect, Me.ColDPCode, Me.GridColumn3, Me.ColFirmNo})
        Me.grVwFirmDetails.GridControl = Me.grConFirmDetails
        Me.grVwFirmDetails.Name = "grVwFirmDetails"
        Me.grVwFirmDetails.OptionsView.ShowGroupPanel = False
        '
        'ColSelect
        '
        Me.ColSelect.AppearanceCell.Font = New System.Drawing.Font(resources.GetString("ColSelect.AppearanceCell.Font"), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColSelect.AppearanceCell.Options.UseFont = True
        Me.ColSelect.AppearanceHeader.Font = New System.Drawing.Font(resources.GetString("ColSelect.AppearanceHeader.Font"), 8.25!)
        Me.ColSelect.AppearanceHeader.Options.UseFont = True
        Me.ColSelect.AppearanceHeader.Options.UseTextOptions = True
        Me.ColSelect.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColSelect.Caption = "Select"
        Me.ColSelect.ColumnEdit = Me.RepChkSelect
        Me.ColSelect.FieldName = "ch_select"
        Me.ColSelect.Name = "ColSelect"
        Me.ColSelect.Visible = True
        Me.ColSelect.VisibleIndex = 0
        Me.ColSelect.Width = 421
        '
        'RepChkSelect
        '
        Me.RepChkSelect.AutoHeight = False
        Me.RepChkSelect.Caption = "Check"
        Me.RepChkSelect.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.RepChkSelect.Name = "RepChkSelect"
        Me.RepChkSelect.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.RepChkSelect.ValueChecked = "Y"
        Me.RepChkSelect.ValueGrayed = "N"
        Me.RepChkSelect.ValueUnchecked = "N"
        '
        'ColDPCode
        '
        Me.ColDPCode.AppearanceCell.Font = New System.Drawing.Font(resources.GetString("ColDPCode.AppearanceCell.Font"), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColDPCode.AppearanceCell.Options.UseFont = True
        Me.ColDPCode.AppearanceHeader.Font = New System.Drawing.Font(resources.GetString("ColDPCode.AppearanceHeader.Font"), 8.25!)
        Me.ColDPCode.AppearanceHeader.Options.UseFont = True
        Me.ColDPCode.AppearanceHeader.Options.UseTextOptions = True
        Me.ColDPCode.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColDPCode.Caption = "UserNumber"
        Me.ColDPCode.FieldName = "dp_code"
        Me.ColDPCode.Name = "ColDPCode"
        Me.ColDPCode.OptionsColumn.AllowEdit = False
        Me.ColDPCode.Visible = True
        Me.ColDPCode.VisibleIndex = 1
        Me.ColDPCode.Width = 759
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceCell.Font = New System.Drawing.Font(resources.GetString("GridColumn3.AppearanceCell.Font"), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn3.AppearanceCell.Options.UseFont = True
        Me.GridColumn3.AppearanceHeader.Font = New System.Drawing.Font(resources.GetString("GridColumn3.AppearanceHeader.Font"), 8.25!)
        Me.GridColumn3.AppearanceHeader.Options.UseFont = True
        Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.Caption = "DP Number"
        Me.GridColumn3.FieldName = "dpnumber"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowEdit = False
        Me.GridColumn3.Width = 163
        '
        'ColFirmNo
        '
        Me.ColFirmNo.AppearanceCell.Font = New System.Drawing.Font(resources.GetString("ColFirmNo.AppearanceCell.Font"), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColFirmNo.AppearanceCell.Options.UseFont = True
        Me.ColFirmNo.AppearanceHeader.Font = New System.Drawing.Font(resources.GetString("ColFirmNo.AppearanceHeader.Font"), 8.25!)
        Me.ColFirmNo.AppearanceHeader.Options.UseFont = True
        Me.ColFirmNo.Caption = "Firm Number"
        Me.ColFirmNo.FieldName = "firm_no"
        Me.ColFirmNo.Name = "ColFirmNo"
        Me.ColFirmNo.OptionsColumn.AllowEdit = False
        '
        'ntxtPinCode
        '
        Me.ntxtPinCode.Location = New System.Drawing.Point(359, 232)
        Me.ntxtPinCode.Margin = New System.Windows.Forms.Padding(2)
        Me.ntxtPinCode.Name = "ntxtPinCode"
        Me.ntxtPinCode.Properties.Appearance.Font = New System.Drawing.Font(resources.GetString("ntxtPinCode.Properties.Appearance.Font"), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ntxtPinCode.Properties.Appearance.Options.UseFont = True
        Me.ntxtPinCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ntxtPinCode.Properties.MaxLength = 6
        Me.ntxtPinCode.Size = New System.Drawing.Size(90, 20)
        Me.ntxtPinCode.StyleController = Me.LayCtrlSubFamily
        Me.ntxtPinCode.TabIndex = 10
        '
        'ctxtAdd3
        '
        Me.ctxtAdd3.Location = New System.Drawing.Point(144, 208)
        Me.ctxtAdd3.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtAdd3.Name = "ctxtAdd3"
        Me.ctxtAdd3.Properties.Appearance.Font = New System.Drawing.Font(resources.GetString("ctxtAdd3.Properties.Appearance.Font"), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAdd3.Properties.Appearance.Options.UseFont = True
        Me.ctxtAdd3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAdd3.Properties.MaxLength = 30
        Me.ctxtAdd3.Size = New System.Drawing.Size(305, 20)
        Me.ctxtAdd3.StyleController = Me.LayCtrlSubFamily
        Me.ctxtAdd3.TabIndex = 8
        '
        'ctxtState
        '
        Me.ctxtState.Location = New System.Drawing.Point(144, 256)
        Me.ctxtState.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtState.Name = "ctxtState"
        Me.ctxtState.Properties.Appearance.Font = New System.Drawing.Font(resources.GetString("ctxtState.Properties.Appearance.Font"), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtState.Properties.Appearance.Options.UseFont = True
        Me.ctxtState.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtState.Properties.MaxLength = 25
        Me.ctxtState.Size = New System.Drawing.Size(139, 20)
        Me.ctxtState.StyleController = Me.LayCtrlSubFamily
        Me.ctxtState.TabIndex = 11
        '
        'ctxtCity
        '
        Me.ctxtCity.Location = New System.Drawing.Point(144, 232)
        Me.ctxtCity.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtCity.Name = "ctxtCity"
        Me.ctxtCity.Properties.Appearance.Font = New System.Drawing.Font(resources.GetString("ctxtCity.Properties.Appearance.Font"), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtCity.Properties.Appearance.Options.UseFont = True
        Me.ctxtCity.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCity.Properties.MaxLength = 25
        Me.ctxtCity.Size = New System.Drawing.Size(139, 20)
        Me.ctxtCity.StyleController = Me.LayCtrlSubFamily
        Me.ctxtCity.TabIndex = 9
        '
        'ctxtAdd2
        '
        Me.ctxtAdd2.Location = New System.Drawing.Point(144, 184)
        Me.ctxtAdd2.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtAdd2.Name = "ctxtAdd2"
        Me.ctxtAdd2.Properties.Appearance.Font = New System.Drawing.Font(resources.GetString("ctxtAdd2.Properties.Appearance.Font"), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAdd2.Properties.Appearance.Options.UseFont = True
        Me.ctxtAdd2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAdd2.Properties.MaxLength = 30
        Me.ctxtAdd2.Size = New System.Drawing.Size(305, 20)
        Me.ctxtAdd2.StyleController = Me.LayCtrlSubFamily
        Me.ctxtAdd2.TabIndex = 7
        '
        'ctxtCountry
        '
        Me.ctxtCountry.Location = New System.Drawing.Point(359, 256)
        Me.ctxtCountry.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtCountry.Name = "ctxtCountry"
        Me.ctxtCountry.Properties.Appearance.Font = New System.Drawing.Font(resources.GetString("ctxtCountry.Properties.Appearance.Font"), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtCountry.Properties.Appearance.Options.UseFont = True
        Me.ctxtCountry.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCountry.Properties.MaxLength = 25
        Me.ctxtCountry.Size = New System.Drawing.Size(90, 20)
        Me.ctxtCountry.StyleController = Me.LayCtrlSubFamily
        Me.ctxtCountry.TabIndex = 12
        '
        'ctxtAdd1
        '
        Me.ctxtAdd1.Location = New System.Drawing.Point(144, 160)
        Me.ctxtAdd1.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtAdd1.Name = "ctxtAdd1"
        Me.ctxtAdd1.Properties.Appearance.Font = New System.Drawing.Font(resources.GetString("ctxtAdd1.Properties.Appearance.Font"), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAdd1.Properties.Appearance.Options.UseFont = True
        Me.ctxtAdd1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAdd1.Properties.MaxLength = 30
        Me.ctxtAdd1.Size = New System.Drawing.Size(305, 20)
        Me.ctxtAdd1.StyleController = Me.LayCtrlSubFamily
        Me.ctxtAdd1.TabIndex = 6
        '
        'ctxtSubFamilyName
        '
        Me.ctxtSubFamilyName.Location = New System.Drawing.Point(141, 104)
        Me.ctxtSubFamilyName.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtSubFamilyName.Name = "ctxtSubFamilyName"
        Me.ctxtSubFamilyName.Properties.Appearance.Font = New System.Drawing.Font(resources.GetString("ctxtSubFamilyName.Properties.Appearance.Font"), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtSubFamilyName.Properties.Appearance.Options.UseFont = True
        Me.ctxtSubFamilyName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtSubFamilyName.Properties.MaxLength = 30
        Me.ctxtSubFamilyName.Size = New System.Drawing.Size(313, 20)
        Me.ctxtSubFamilyName.StyleController = Me.LayCtrlSubFamily
        Me.ctxtSubFamilyName.TabIndex = 5
        '
        'ctxtSubFamilyCode
        '
        Me.ctxtSubFamilyCode.Location = New System.Drawing.Point(141, 80)
        Me.ctxtSubFamilyCode.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtSubFamilyCode.Name = "ctxtSubFamilyCode"
        Me.ctxtSubFamilyCode.Properties.Appearance.Font = New System.Drawing.Font(resources.GetString("ctxtSubFamilyCode.Properties.Appearance.Font"), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtSubFamilyCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtSubFamilyCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtSubFamilyCode.Properties.MaxLength = 10
        Me.ctxtSubFamilyCode.Size = New System.Drawing.Size(313, 20)
        Me.ctxtSubFamilyCode.StyleController = Me.LayCtrlSubFamily
        Me.ctxtSubFamilyCode.TabIndex = 4
        '
        'chkCboEditFirmNo
        '
        Me.chkCboEditFirmNo.Location = New System.Drawing.Point(141, 32)
        Me.chkCboEditFirmNo.Margin = New System.Windows.Forms.Padding(2)
        Me.chkCboEditFirmNo.Name = "chkCboEditFirmNo"
        Me.chkCboEditFirmNo.Properties.Appearance.Font = New System.Drawing.Font(resources.GetString("chkCboEditFirmNo.Properties.Appearance.Font"), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCboEditFirmNo.Properties.Appearance.Options.UseFont = True
        Me.chkCboEditFirmNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.chkCboEditFirmNo.Size = New System.Drawing.Size(313, 20)
        Me.chkCboEditFirmNo.StyleController = Me.LayCtrlSubFamily
        Me.chkCboEditFirmNo.TabIndex = 0
        '
        'leFamilyCode
        '
        Me.leFamilyCode.Location = New System.Drawing.Point(141, 56)
        Me.leFamilyCode.Margin = New System.Windows.Forms.Padding(2)
        Me.leFamilyCode.Name = "leFamilyCode"
        Me.leFamilyCode.Properties.Appearance.Font = New System.Drawing.Font(resources.GetString("leFamilyCode.Properties.Appearance.Font"), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leFamilyCode.Properties.Appearance.Options.UseFont = True
        Me.leFamilyCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leFamilyCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.leFamilyCode.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("company_code", "Family Code"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("company_name", "Family Code :")})
        Me.leFamilyCode.Properties.DisplayMember = "company_name"
        Me.leFamilyCode.Properties.NullText = ""
        Me.leFamilyCode.Properties.PopupSizeable = False
        Me.leFamilyCode.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leFamilyCode.Properties.ValueMember = "company_code"
        Me.leFamilyCode.Size = New System.Drawing.Size(313, 20)
        Me.leFamilyCode.StyleController = Me.LayCtrlSubFamily
        Me.leFamilyCode.TabIndex = 3
        '
        'imageCollection1
        '
        Me.imageCollection1.ImageStream = CType(resources.GetObject("imageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imageCollection1.Images.SetKeyName(5, "Close.ico")
        '
        'LayCtrlRootGrp
        '
        Me.LayCtrlRootGrp.AppearanceGroup.Font = New System.Drawing.Font(resources.GetString("LayCtrlRootGrp.AppearanceGroup.Font"), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayCtrlRootGrp.AppearanceGroup.Options.UseFont = True
        Me.LayCtrlRootGrp.AppearanceItemCaption.Font = New System.Drawing.Font(resources.GetString("LayCtrlRootGrp.AppearanceItemCaption.Font"), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayCtrlRootGrp.AppearanceItemCaption.Options.UseFont = True
        Me.LayCtrlRootGrp.CustomizationFormText = "Root"
        Me.LayCtrlRootGrp.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayCtrlRootGrp.GroupBordersVisible = False
        Me.LayCtrlRootGrp.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup1})
        Me.LayCtrlRootGrp.Name = "CtrlSubFamily"
        Me.LayCtrlRootGrp.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayCtrlRootGrp.Size = New System.Drawing.Size(668, 302)
        Me.LayCtrlRootGrp.TextVisible = False
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceGroup.Font = New System.Drawing.Font(resources.GetString("LayoutControlGroup1.AppearanceGroup.Font"), 7.8!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup1.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup1.AppearanceItemCaption.Font = New System.Drawing.Font(resources.GetString("LayoutControlGroup1.AppearanceItemCaption.Font"), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup1.CaptionImageOptions.Image = CType(resources.GetObject("LayoutControlGroup1.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.LayoutControlGroup1.CaptionImageOptions.ImageIndex = 3
        Me.LayoutControlGroup1.CustomizationFormText = "Subfamily Information"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlGroup2, Me.TabbedControlGroup1, Me.SimpleLabelItem1, Me.SimpleLabelItem2, Me.SimpleLabelItem3, Me.LayoutControlItem3, Me.SimpleSeparator1, Me.SimpleLabelItem4, Me.LayoutControlItem4})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "PersonalInformation"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(664, 298)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlGroup1.Text = "LayoutControlGroup1"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.chkCboEditFirmNo
        Me.LayoutControlItem1.CustomizationFormText = "layChkCboEditFirmNo"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(133, 0)
        Me.LayoutControlItem1.Name = "layChkCboEditFirmNo"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(317, 24)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ctxtSubFamilyCode
        Me.LayoutControlItem2.CustomizationFormText = "laySubFamilyCode"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(133, 48)
        Me.LayoutControlItem2.Name = "laySubFamilyCode"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(317, 24)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "UserNumber"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem5})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(450, 0)
        Me.LayoutControlGroup2.Name = "laygrpConFirm"
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(206, 266)
        Me.LayoutControlGroup2.Text = "UserNumber"
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.grConFirmDetails
        Me.LayoutControlItem5.CustomizationFormText = "laygrConFirmDetails"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem5.Name = "laygrConFirmDetails"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(196, 238)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'TabbedControlGroup1
        '
        Me.TabbedControlGroup1.CustomizationFormText = "TabbedControlGroup1"
        Me.TabbedControlGroup1.Location = New System.Drawing.Point(0, 98)
        Me.TabbedControlGroup1.Name = "TabbedControlGroup1"
        Me.TabbedControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.TabbedControlGroup1.SelectedTabPage = Me.LayoutControlGroup3
        Me.TabbedControlGroup1.Size = New System.Drawing.Size(450, 168)
        Me.TabbedControlGroup1.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup3})
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceTabPage.Header.Font = New System.Drawing.Font(resources.GetString("LayoutControlGroup3.AppearanceTabPage.Header.Font"), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup3.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup3.CaptionImageOptions.Image = CType(resources.GetObject("LayoutControlGroup3.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.LayoutControlGroup3.CaptionImageOptions.ImageIndex = 1
        Me.LayoutControlGroup3.CustomizationFormText = "Address Details"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem6, Me.LayoutControlItem8, Me.LayoutControlItem10, Me.layitemCity, Me.layitemState, Me.LayoutControlItem9, Me.layitemCountry, Me.SimpleLabelItem5, Me.SimpleLabelItem8, Me.SimpleLabelItem9, Me.SimpleLabelItem10, Me.SimpleLabelItem11, Me.EmptySpaceItem2, Me.EmptySpaceItem3, Me.EmptySpaceItem1, Me.EmptySpaceItem4})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "Official Details"
        Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(440, 133)
        Me.LayoutControlGroup3.Text = "Address Details"
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.ctxtAdd1
        Me.LayoutControlItem6.CustomizationFormText = "layAdd1"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(131, 0)
        Me.LayoutControlItem6.Name = "layAdd1"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(309, 24)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.ctxtAdd3
        Me.LayoutControlItem8.CustomizationFormText = "layAdd3"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(131, 48)
        Me.LayoutControlItem8.Name = "layAdd3"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(309, 24)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.ctxtAdd2
        Me.LayoutControlItem10.CustomizationFormText = "layAdd2"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(131, 24)
        Me.LayoutControlItem10.Name = "layAdd2"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(309, 24)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextVisible = False
        '
        'layitemCity
        '
        Me.layitemCity.Control = Me.ctxtCity
        Me.layitemCity.CustomizationFormText = "layCity"
        Me.layitemCity.Location = New System.Drawing.Point(131, 72)
        Me.layitemCity.Name = "layCity"
        Me.layitemCity.Size = New System.Drawing.Size(143, 24)
        Me.layitemCity.TextSize = New System.Drawing.Size(0, 0)
        Me.layitemCity.TextVisible = False
        '
        'layitemState
        '
        Me.layitemState.Control = Me.ctxtState
        Me.layitemState.CustomizationFormText = "State"
        Me.layitemState.Location = New System.Drawing.Point(131, 96)
        Me.layitemState.Name = "layState"
        Me.layitemState.Size = New System.Drawing.Size(143, 37)
        Me.layitemState.TextSize = New System.Drawing.Size(0, 0)
        Me.layitemState.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.ntxtPinCode
        Me.LayoutControlItem9.CustomizationFormText = "layPINCode"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(346, 72)
        Me.LayoutControlItem9.Name = "layPINCode"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(94, 24)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextVisible = False
        '
        'layitemCountry
        '
        Me.layitemCountry.Control = Me.ctxtCountry
        Me.layitemCountry.CustomizationFormText = "Country"
        Me.layitemCountry.Location = New System.Drawing.Point(346, 96)
        Me.layitemCountry.Name = "layCountry"
        Me.layitemCountry.Size = New System.Drawing.Size(94, 37)
        Me.layitemCountry.TextSize = New System.Drawing.Size(0, 0)
        Me.layitemCountry.TextVisible = False
        '
        'SimpleLabelItem5
        '
        Me.SimpleLabelItem5.AllowHotTrack = False
        Me.SimpleLabelItem5.CustomizationFormText = "Address 1  : "
        Me.SimpleLabelItem5.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem5.Name = "laySimpleLabelItem5"
        Me.SimpleLabelItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem5.Size = New System.Drawing.Size(131, 24)
        Me.SimpleLabelItem5.Text = "Address 1  : "
        Me.SimpleLabelItem5.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem5.TextSize = New System.Drawing.Size(48, 16)
        '
        'SimpleLabelItem8
        '
        Me.SimpleLabelItem8.AllowHotTrack = False
        Me.SimpleLabelItem8.CustomizationFormText = "City    : "
        Me.SimpleLabelItem8.Location = New System.Drawing.Point(0, 72)
        Me.SimpleLabelItem8.Name = "laySimpleLabelItem8"
        Me.SimpleLabelItem8.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem8.Size = New System.Drawing.Size(131, 24)
        Me.SimpleLabelItem8.Text = "City"
        Me.SimpleLabelItem8.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem8.TextSize = New System.Drawing.Size(24, 16)
        '
        'SimpleLabelItem9
        '
        Me.SimpleLabelItem9.AllowHotTrack = False
        Me.SimpleLabelItem9.CustomizationFormText = "PIN Code:"
        Me.SimpleLabelItem9.Location = New System.Drawing.Point(274, 72)
        Me.SimpleLabelItem9.Name = "SimpleLabelItem9"
        Me.SimpleLabelItem9.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem9.Size = New System.Drawing.Size(72, 24)
        Me.SimpleLabelItem9.Text = "PIN Code:"
        Me.SimpleLabelItem9.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem9.TextSize = New System.Drawing.Size(50, 16)
        '
        'SimpleLabelItem10
        '
        Me.SimpleLabelItem10.AllowHotTrack = False
        Me.SimpleLabelItem10.CustomizationFormText = "Country:"
        Me.SimpleLabelItem10.Location = New System.Drawing.Point(274, 96)
        Me.SimpleLabelItem10.Name = "SimpleLabelItem10"
        Me.SimpleLabelItem10.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem10.Size = New System.Drawing.Size(72, 20)
        Me.SimpleLabelItem10.Text = "Country"
        Me.SimpleLabelItem10.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem10.TextSize = New System.Drawing.Size(48, 16)
        '
        'SimpleLabelItem11
        '
        Me.SimpleLabelItem11.AllowHotTrack = False
        Me.SimpleLabelItem11.CustomizationFormText = "State  : "
        Me.SimpleLabelItem11.Location = New System.Drawing.Point(0, 96)
        Me.SimpleLabelItem11.Name = "SimpleLabelItem11"
        Me.SimpleLabelItem11.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem11.Size = New System.Drawing.Size(131, 20)
        Me.SimpleLabelItem11.Text = "State"
        Me.SimpleLabelItem11.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem11.TextSize = New System.Drawing.Size(32, 16)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 24)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(131, 24)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 48)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(131, 24)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 116)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(131, 17)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(274, 116)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(72, 17)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'SimpleLabelItem1
        '
        Me.SimpleLabelItem1.AllowHotTrack = False
        Me.SimpleLabelItem1.CustomizationFormText = "UserNumber Number :"
        Me.SimpleLabelItem1.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem1.Name = "SimpleLabelItem1"
        Me.SimpleLabelItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem1.Size = New System.Drawing.Size(133, 24)
        Me.SimpleLabelItem1.Text = "UserNumber"
        Me.SimpleLabelItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem1.TextSize = New System.Drawing.Size(33, 16)
        '
        'SimpleLabelItem2
        '
        Me.SimpleLabelItem2.AllowHotTrack = False
        Me.SimpleLabelItem2.CustomizationFormText = "Family Subfamily Code :"
        Me.SimpleLabelItem2.Location = New System.Drawing.Point(0, 48)
        Me.SimpleLabelItem2.Name = "SimpleLabelItem2"
        Me.SimpleLabelItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem2.Size = New System.Drawing.Size(133, 24)
        Me.SimpleLabelItem2.Text = "Subfamily Code :"
        Me.SimpleLabelItem2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem2.TextSize = New System.Drawing.Size(101, 16)
        '
        'SimpleLabelItem3
        '
        Me.SimpleLabelItem3.AllowHotTrack = False
        Me.SimpleLabelItem3.CustomizationFormText = "Family Subfamily Name :"
        Me.SimpleLabelItem3.Location = New System.Drawing.Point(0, 72)
        Me.SimpleLabelItem3.Name = "SimpleLabelItem3"
        Me.SimpleLabelItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem3.Size = New System.Drawing.Size(133, 24)
        Me.SimpleLabelItem3.Text = "Subfamily Name :"
        Me.SimpleLabelItem3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem3.TextSize = New System.Drawing.Size(106, 16)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ctxtSubFamilyName
        Me.LayoutControlItem3.CustomizationFormText = "laySubFamilyName"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(133, 72)
        Me.LayoutControlItem3.Name = "laySubFamilyName"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(317, 24)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'SimpleSeparator1
        '
        Me.SimpleSeparator1.AllowHotTrack = False
        Me.SimpleSeparator1.CustomizationFormText = "SimpleSeparator1"
        Me.SimpleSeparator1.Location = New System.Drawing.Point(0, 96)
        Me.SimpleSeparator1.Name = "SimpleSeparator1"
        Me.SimpleSeparator1.Size = New System.Drawing.Size(450, 2)
        '
        'SimpleLabelItem4
        '
        Me.SimpleLabelItem4.AllowHotTrack = False
        Me.SimpleLabelItem4.CustomizationFormText = "Family Code :"
        Me.SimpleLabelItem4.Location = New System.Drawing.Point(0, 24)
        Me.SimpleLabelItem4.Name = "SimpleLabelItem4"
        Me.SimpleLabelItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.SimpleLabelItem4.Size = New System.Drawing.Size(133, 24)
        Me.SimpleLabelItem4.Text = "Family Code :"
        Me.SimpleLabelItem4.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem4.TextSize = New System.Drawing.Size(78, 16)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.leFamilyCode
        Me.LayoutControlItem4.CustomizationFormText = "layCtrlFamilyCode"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(133, 24)
        Me.LayoutControlItem4.Name = "layCtrlFamilyCode"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(317, 24)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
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
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.ctxtCity
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(136, 84)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(172, 28)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextVisible = False
        '
        'FrmCDSLSubFamily
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(672, 492)
        Me.Name = "FrmCDSLSubFamily"
        Me.Text = "Family Subfamily"
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainPanel.ResumeLayout(False)
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayCtrlSubFamily, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayCtrlSubFamily.ResumeLayout(False)
        CType(Me.grConFirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwFirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtPinCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAdd3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtState.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAdd2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCountry.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAdd1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtSubFamilyName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtSubFamilyCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCboEditFirmNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leFamilyCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.layitemCity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layitemState, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layitemCountry, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconDPDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LayCtrlSubFamily As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayCtrlRootGrp As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents imageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents ctxtSubFamilyName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtSubFamilyCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ntxtPinCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAdd3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtState As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtCity As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAdd2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtCountry As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtAdd1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents layitemCountry As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents TabbedControlGroup1 As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents layitemCity As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents layitemState As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem1 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem2 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem3 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem4 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem5 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem8 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem9 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem10 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem11 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents SimpleSeparator1 As DevExpress.XtraLayout.SimpleSeparator
    Public WithEvents chkCboEditFirmNo As DevExpress.XtraEditors.CheckedComboBoxEdit
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Public WithEvents grconDPDetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents leFamilyCode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ColSelect As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColDPCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColFirmNo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Public WithEvents grConFirmDetails As DevExpress.XtraGrid.GridControl
    Public WithEvents grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Public WithEvents RepChkSelect As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
End Class
