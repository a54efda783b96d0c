Imports TORVEDOR
Imports DevExpress.XtraEditors.Controls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCDSLRemissierMaster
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCDSLRemissierMaster))
        Me.LayCtrlSubFamily = New DevExpress.XtraLayout.LayoutControl()
        Me.ctxtBranchName = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtBranchCode = New DevExpress.XtraEditors.TextEdit()
        Me.grConFirmDetails = New DevExpress.XtraGrid.GridControl()
        Me.grVwFirmDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ColSelect = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepChkSelect = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.ColDPCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColFirmNo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ctxtAdd3 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAdd2 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAdd1 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtRemissierName = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtRemissierCode = New DevExpress.XtraEditors.TextEdit()
        Me.chkCboEditFirmNo = New DevExpress.XtraEditors.CheckedComboBoxEdit()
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
        Me.SimpleLabelItem5 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem2 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem3 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.SimpleSeparator1 = New DevExpress.XtraLayout.SimpleSeparator()
        Me.SimpleLabelItem4 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.grconDPDetails = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainPanel.SuspendLayout()
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayCtrlSubFamily, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayCtrlSubFamily.SuspendLayout()
        CType(Me.ctxtBranchName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBranchCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConFirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwFirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAdd3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAdd2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAdd1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtRemissierName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtRemissierCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconDPDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StyleController
        '
        Me.StyleController.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceFocused.Options.UseBackColor = True
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.LayCtrlSubFamily)
        Me.MainPanel.Size = New System.Drawing.Size(645, 399)
        Me.MainPanel.Controls.SetChildIndex(Me.grConAllData, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.LayCtrlSubFamily, 0)
        '
        'grConAllData
        '
        Me.grConAllData.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConAllData.Location = New System.Drawing.Point(2, 266)
        Me.grConAllData.Size = New System.Drawing.Size(641, 131)
        '
        'LayCtrlSubFamily
        '
        Me.LayCtrlSubFamily.Controls.Add(Me.ctxtBranchName)
        Me.LayCtrlSubFamily.Controls.Add(Me.ctxtBranchCode)
        Me.LayCtrlSubFamily.Controls.Add(Me.grConFirmDetails)
        Me.LayCtrlSubFamily.Controls.Add(Me.ctxtAdd3)
        Me.LayCtrlSubFamily.Controls.Add(Me.ctxtAdd2)
        Me.LayCtrlSubFamily.Controls.Add(Me.ctxtAdd1)
        Me.LayCtrlSubFamily.Controls.Add(Me.ctxtRemissierName)
        Me.LayCtrlSubFamily.Controls.Add(Me.ctxtRemissierCode)
        Me.LayCtrlSubFamily.Controls.Add(Me.chkCboEditFirmNo)
        Me.LayCtrlSubFamily.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayCtrlSubFamily.Images = Me.imageCollection1
        Me.LayCtrlSubFamily.Location = New System.Drawing.Point(2, 2)
        Me.LayCtrlSubFamily.Margin = New System.Windows.Forms.Padding(2)
        Me.LayCtrlSubFamily.Name = "LayCtrlSubFamily"
        Me.LayCtrlSubFamily.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(577, 100, 250, 350)
        Me.LayCtrlSubFamily.OptionsFocus.AllowFocusTabbedGroups = False
        Me.LayCtrlSubFamily.Root = Me.LayCtrlRootGrp
        Me.LayCtrlSubFamily.Size = New System.Drawing.Size(641, 264)
        Me.LayCtrlSubFamily.StyleController = Me.StyleController
        Me.LayCtrlSubFamily.TabIndex = 19
        Me.LayCtrlSubFamily.Text = "LayCtrlSubFamily"
        '
        'ctxtBranchName
        '
        Me.ctxtBranchName.Enabled = False
        Me.ctxtBranchName.Location = New System.Drawing.Point(262, 56)
        Me.ctxtBranchName.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtBranchName.Name = "ctxtBranchName"
        Me.ctxtBranchName.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtBranchName.Properties.Appearance.Options.UseFont = True
        Me.ctxtBranchName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBranchName.Size = New System.Drawing.Size(192, 20)
        Me.ctxtBranchName.StyleController = Me.LayCtrlSubFamily
        Me.ctxtBranchName.TabIndex = 20
        '
        'ctxtBranchCode
        '
        Me.ctxtBranchCode.Location = New System.Drawing.Point(133, 56)
        Me.ctxtBranchCode.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtBranchCode.Name = "ctxtBranchCode"
        Me.ctxtBranchCode.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtBranchCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtBranchCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBranchCode.Size = New System.Drawing.Size(125, 20)
        Me.ctxtBranchCode.StyleController = Me.LayCtrlSubFamily
        Me.ctxtBranchCode.TabIndex = 19
        '
        'grConFirmDetails
        '
        Me.grConFirmDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConFirmDetails.Location = New System.Drawing.Point(463, 55)
        Me.grConFirmDetails.MainView = Me.grVwFirmDetails
        Me.grConFirmDetails.Margin = New System.Windows.Forms.Padding(2)
        Me.grConFirmDetails.Name = "grConFirmDetails"
        Me.grConFirmDetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepChkSelect})
        Me.grConFirmDetails.Size = New System.Drawing.Size(165, 196)
        Me.grConFirmDetails.TabIndex = 18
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
        Me.ColSelect.AppearanceCell.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColSelect.AppearanceCell.Options.UseFont = True
        Me.ColSelect.AppearanceHeader.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColSelect.AppearanceHeader.Options.UseFont = True
        Me.ColSelect.AppearanceHeader.Options.UseTextOptions = True
        Me.ColSelect.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColSelect.Caption = "Select"
        Me.ColSelect.ColumnEdit = Me.RepChkSelect
        Me.ColSelect.FieldName = "Select"
        Me.ColSelect.Name = "ColSelect"
        Me.ColSelect.Visible = True
        Me.ColSelect.VisibleIndex = 0
        Me.ColSelect.Width = 462
        '
        'RepChkSelect
        '
        Me.RepChkSelect.AutoHeight = False
        Me.RepChkSelect.Caption = "datchk"
        Me.RepChkSelect.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.UserDefined
        Me.RepChkSelect.Name = "RepChkSelect"
        Me.RepChkSelect.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.RepChkSelect.ValueChecked = "1"
        Me.RepChkSelect.ValueGrayed = "0"
        Me.RepChkSelect.ValueUnchecked = "0"
        '
        'ColDPCode
        '
        Me.ColDPCode.AppearanceCell.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColDPCode.AppearanceCell.Options.UseFont = True
        Me.ColDPCode.AppearanceHeader.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColDPCode.AppearanceHeader.Options.UseFont = True
        Me.ColDPCode.AppearanceHeader.Options.UseTextOptions = True
        Me.ColDPCode.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColDPCode.Caption = "DP Code"
        Me.ColDPCode.FieldName = "DPCode"
        Me.ColDPCode.Name = "ColDPCode"
        Me.ColDPCode.OptionsColumn.AllowEdit = False
        Me.ColDPCode.Visible = True
        Me.ColDPCode.VisibleIndex = 1
        Me.ColDPCode.Width = 718
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceCell.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn3.AppearanceCell.Options.UseFont = True
        Me.GridColumn3.AppearanceHeader.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn3.AppearanceHeader.Options.UseFont = True
        Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.Caption = "Percentage"
        Me.GridColumn3.FieldName = "Percentage"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowEdit = False
        Me.GridColumn3.Width = 163
        '
        'ColFirmNo
        '
        Me.ColFirmNo.AppearanceCell.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColFirmNo.AppearanceCell.Options.UseFont = True
        Me.ColFirmNo.AppearanceHeader.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColFirmNo.AppearanceHeader.Options.UseFont = True
        Me.ColFirmNo.Caption = "Firm No"
        Me.ColFirmNo.FieldName = "FirmNo"
        Me.ColFirmNo.Name = "ColFirmNo"
        Me.ColFirmNo.OptionsColumn.AllowEdit = False
        '
        'ctxtAdd3
        '
        Me.ctxtAdd3.Location = New System.Drawing.Point(134, 208)
        Me.ctxtAdd3.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtAdd3.Name = "ctxtAdd3"
        Me.ctxtAdd3.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAdd3.Properties.Appearance.Options.UseFont = True
        Me.ctxtAdd3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAdd3.Properties.MaxLength = 40
        Me.ctxtAdd3.Size = New System.Drawing.Size(315, 20)
        Me.ctxtAdd3.StyleController = Me.LayCtrlSubFamily
        Me.ctxtAdd3.TabIndex = 16
        '
        'ctxtAdd2
        '
        Me.ctxtAdd2.Location = New System.Drawing.Point(134, 184)
        Me.ctxtAdd2.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtAdd2.Name = "ctxtAdd2"
        Me.ctxtAdd2.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAdd2.Properties.Appearance.Options.UseFont = True
        Me.ctxtAdd2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAdd2.Properties.MaxLength = 40
        Me.ctxtAdd2.Size = New System.Drawing.Size(315, 20)
        Me.ctxtAdd2.StyleController = Me.LayCtrlSubFamily
        Me.ctxtAdd2.TabIndex = 13
        '
        'ctxtAdd1
        '
        Me.ctxtAdd1.Location = New System.Drawing.Point(134, 160)
        Me.ctxtAdd1.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtAdd1.Name = "ctxtAdd1"
        Me.ctxtAdd1.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAdd1.Properties.Appearance.Options.UseFont = True
        Me.ctxtAdd1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAdd1.Properties.MaxLength = 40
        Me.ctxtAdd1.Size = New System.Drawing.Size(315, 20)
        Me.ctxtAdd1.StyleController = Me.LayCtrlSubFamily
        Me.ctxtAdd1.TabIndex = 11
        '
        'ctxtRemissierName
        '
        Me.ctxtRemissierName.Location = New System.Drawing.Point(133, 104)
        Me.ctxtRemissierName.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtRemissierName.Name = "ctxtRemissierName"
        Me.ctxtRemissierName.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtRemissierName.Properties.Appearance.Options.UseFont = True
        Me.ctxtRemissierName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtRemissierName.Properties.MaxLength = 40
        Me.ctxtRemissierName.Size = New System.Drawing.Size(321, 20)
        Me.ctxtRemissierName.StyleController = Me.LayCtrlSubFamily
        Me.ctxtRemissierName.TabIndex = 6
        '
        'ctxtRemissierCode
        '
        Me.ctxtRemissierCode.Location = New System.Drawing.Point(133, 80)
        Me.ctxtRemissierCode.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtRemissierCode.Name = "ctxtRemissierCode"
        Me.ctxtRemissierCode.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtRemissierCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtRemissierCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtRemissierCode.Properties.MaxLength = 6
        Me.ctxtRemissierCode.Size = New System.Drawing.Size(125, 20)
        Me.ctxtRemissierCode.StyleController = Me.LayCtrlSubFamily
        Me.ctxtRemissierCode.TabIndex = 5
        '
        'chkCboEditFirmNo
        '
        Me.chkCboEditFirmNo.Location = New System.Drawing.Point(133, 32)
        Me.chkCboEditFirmNo.Margin = New System.Windows.Forms.Padding(2)
        Me.chkCboEditFirmNo.Name = "chkCboEditFirmNo"
        Me.chkCboEditFirmNo.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCboEditFirmNo.Properties.Appearance.Options.UseFont = True
        Me.chkCboEditFirmNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.chkCboEditFirmNo.Size = New System.Drawing.Size(125, 20)
        Me.chkCboEditFirmNo.StyleController = Me.LayCtrlSubFamily
        Me.chkCboEditFirmNo.TabIndex = 4
        '
        'imageCollection1
        '
        Me.imageCollection1.ImageStream = CType(resources.GetObject("imageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imageCollection1.Images.SetKeyName(5, "sitemap-24.png")
        '
        'LayCtrlRootGrp
        '
        Me.LayCtrlRootGrp.AppearanceGroup.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold)
        Me.LayCtrlRootGrp.AppearanceGroup.Options.UseFont = True
        Me.LayCtrlRootGrp.AppearanceItemCaption.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayCtrlRootGrp.AppearanceItemCaption.Options.UseFont = True
        Me.LayCtrlRootGrp.CustomizationFormText = "Sub Family Header Group"
        Me.LayCtrlRootGrp.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayCtrlRootGrp.GroupBordersVisible = False
        Me.LayCtrlRootGrp.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup1})
        Me.LayCtrlRootGrp.Name = "Root"
        Me.LayCtrlRootGrp.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayCtrlRootGrp.Size = New System.Drawing.Size(641, 264)
        Me.LayCtrlRootGrp.TextVisible = False
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceGroup.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup1.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup1.CaptionImageOptions.Image = CType(resources.GetObject("LayoutControlGroup1.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.LayoutControlGroup1.CaptionImageOptions.ImageIndex = 3
        Me.LayoutControlGroup1.CustomizationFormText = "fg"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlGroup2, Me.TabbedControlGroup1, Me.SimpleLabelItem1, Me.SimpleLabelItem2, Me.SimpleLabelItem3, Me.LayoutControlItem3, Me.EmptySpaceItem1, Me.SimpleSeparator1, Me.SimpleLabelItem4, Me.LayoutControlItem4, Me.LayoutControlItem7, Me.EmptySpaceItem4})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(637, 260)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlGroup1.Text = "Remissier Master"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.chkCboEditFirmNo
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(125, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem2"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(129, 24)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ctxtRemissierCode
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(125, 48)
        Me.LayoutControlItem2.Name = "LayoutControlItem1"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(129, 24)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "Firm Details"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem5})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(450, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(179, 228)
        Me.LayoutControlGroup2.Text = "Firm Details"
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.grConFirmDetails
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(169, 200)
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
        Me.TabbedControlGroup1.SelectedTabPageIndex = 0
        Me.TabbedControlGroup1.Size = New System.Drawing.Size(450, 130)
        Me.TabbedControlGroup1.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup3})
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceTabPage.Header.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.LayoutControlGroup3.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup3.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup3.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.LayoutControlGroup3.CaptionImageOptions.Image = CType(resources.GetObject("LayoutControlGroup3.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.LayoutControlGroup3.CaptionImageOptions.ImageIndex = 1
        Me.LayoutControlGroup3.CustomizationFormText = "Address Details Header"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem6, Me.LayoutControlItem8, Me.LayoutControlItem10, Me.SimpleLabelItem5, Me.EmptySpaceItem2, Me.EmptySpaceItem3})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(5, 5, 5, 5)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(440, 95)
        Me.LayoutControlGroup3.Text = "Address Details Header"
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.ctxtAdd1
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(121, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(319, 24)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.ctxtAdd3
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(121, 48)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(319, 47)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.ctxtAdd2
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(121, 24)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(319, 24)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextVisible = False
        '
        'SimpleLabelItem5
        '
        Me.SimpleLabelItem5.AllowHotTrack = False
        Me.SimpleLabelItem5.CustomizationFormText = "Address  "
        Me.SimpleLabelItem5.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem5.Name = "SimpleLabelItem1"
        Me.SimpleLabelItem5.Size = New System.Drawing.Size(121, 24)
        Me.SimpleLabelItem5.Text = "Address  "
        Me.SimpleLabelItem5.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem5.TextSize = New System.Drawing.Size(56, 16)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 24)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(121, 24)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 48)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(121, 47)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'SimpleLabelItem1
        '
        Me.SimpleLabelItem1.AllowHotTrack = False
        Me.SimpleLabelItem1.CustomizationFormText = "Remissier "
        Me.SimpleLabelItem1.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem1.Name = "SimpleLabelItem4"
        Me.SimpleLabelItem1.Size = New System.Drawing.Size(125, 24)
        Me.SimpleLabelItem1.Text = "Remissier "
        Me.SimpleLabelItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem1.TextSize = New System.Drawing.Size(41, 16)
        '
        'SimpleLabelItem2
        '
        Me.SimpleLabelItem2.AllowHotTrack = False
        Me.SimpleLabelItem2.CustomizationFormText = "Remissier Code"
        Me.SimpleLabelItem2.Location = New System.Drawing.Point(0, 48)
        Me.SimpleLabelItem2.Name = "SimpleLabelItem5"
        Me.SimpleLabelItem2.Size = New System.Drawing.Size(125, 24)
        Me.SimpleLabelItem2.Text = "Remissier Code"
        Me.SimpleLabelItem2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem2.TextSize = New System.Drawing.Size(103, 16)
        '
        'SimpleLabelItem3
        '
        Me.SimpleLabelItem3.AllowHotTrack = False
        Me.SimpleLabelItem3.CustomizationFormText = "Remissier Name"
        Me.SimpleLabelItem3.Location = New System.Drawing.Point(0, 72)
        Me.SimpleLabelItem3.Name = "SimpleLabelItem6"
        Me.SimpleLabelItem3.Size = New System.Drawing.Size(125, 24)
        Me.SimpleLabelItem3.Text = "Remissier Name"
        Me.SimpleLabelItem3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem3.TextSize = New System.Drawing.Size(108, 16)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ctxtRemissierName
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(125, 72)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(325, 24)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(254, 48)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(196, 24)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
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
        Me.SimpleLabelItem4.CustomizationFormText = "Branch Name  "
        Me.SimpleLabelItem4.Location = New System.Drawing.Point(0, 24)
        Me.SimpleLabelItem4.Name = "SimpleLabelItem3"
        Me.SimpleLabelItem4.Size = New System.Drawing.Size(125, 24)
        Me.SimpleLabelItem4.Text = "Branch Name  "
        Me.SimpleLabelItem4.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.SimpleLabelItem4.TextSize = New System.Drawing.Size(84, 16)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ctxtBranchCode
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(125, 24)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(129, 24)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.ctxtBranchName
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(254, 24)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(196, 24)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.CustomizationFormText = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(254, 0)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(196, 24)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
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
        'FrmCDSLRemissierMaster
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(645, 454)
        Me.MaximumSize = New System.Drawing.Size(882, 585)
        Me.Name = "FrmCDSLRemissierMaster"
        Me.Text = "Remissier Master"
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainPanel.ResumeLayout(False)
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayCtrlSubFamily, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayCtrlSubFamily.ResumeLayout(False)
        CType(Me.ctxtBranchName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBranchCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConFirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwFirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAdd3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAdd2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAdd1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtRemissierName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtRemissierCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleSeparator1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconDPDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LayCtrlSubFamily As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayCtrlRootGrp As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents imageCollection1 As DevExpress.Utils.ImageCollection
    Public WithEvents ctxtRemissierName As DevExpress.XtraEditors.TextEdit
    Public WithEvents ctxtRemissierCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Public WithEvents ctxtAdd3 As DevExpress.XtraEditors.TextEdit
    Public WithEvents ctxtAdd2 As DevExpress.XtraEditors.TextEdit
    Public WithEvents ctxtAdd1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TabbedControlGroup1 As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem1 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem2 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem3 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem5 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents SimpleSeparator1 As DevExpress.XtraLayout.SimpleSeparator
    Public WithEvents chkCboEditFirmNo As DevExpress.XtraEditors.CheckedComboBoxEdit
    Public WithEvents grconDPDetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents ColSelect As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColDPCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColFirmNo As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Public WithEvents grConFirmDetails As DevExpress.XtraGrid.GridControl
    Public WithEvents grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents repselect As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents SimpleLabelItem4 As DevExpress.XtraLayout.SimpleLabelItem
    Public WithEvents ctxtBranchName As DevExpress.XtraEditors.TextEdit
    Public WithEvents ctxtBranchCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem4 As DevExpress.XtraLayout.EmptySpaceItem
    Public WithEvents RepChkSelect As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
End Class
