<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCDSLGeneralAccount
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCDSLGeneralAccount))
        Me.LayCtrlGenAcct = New DevExpress.XtraLayout.LayoutControl()
        Me.leGroupCode = New DevExpress.XtraEditors.LookUpEdit()
        Me.grConFirmDetails = New DevExpress.XtraGrid.GridControl()
        Me.grVwFirmDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ColSelect = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepChkSelect = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.ColDPCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColFirmNo = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ctxtAccountName = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAccountCode = New DevExpress.XtraEditors.TextEdit()
        Me.chkCboEditFirmNo = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.imageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayCtrlRootGrp = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem2 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem3 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem4 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.grconDPDetails = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainPanel.SuspendLayout()
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayCtrlGenAcct, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayCtrlGenAcct.SuspendLayout()
        CType(Me.leGroupCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConFirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwFirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAccountName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAccountCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCboEditFirmNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayCtrlRootGrp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconDPDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StyleController
        '
        Me.StyleController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceFocused.Options.UseBackColor = True
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.LayCtrlGenAcct)
        Me.MainPanel.Size = New System.Drawing.Size(581, 295)
        '
        'grConAllData
        '
        Me.MainPanel.Controls.SetChildIndex(Me.grConAllData, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.LayCtrlGenAcct, 0)
        Me.grConAllData.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConAllData.Location = New System.Drawing.Point(2, 162)
        Me.grConAllData.Size = New System.Drawing.Size(577, 131)
        '
        'LayCtrlGenAcct
        '
        Me.LayCtrlGenAcct.Controls.Add(Me.leGroupCode)
        Me.LayCtrlGenAcct.Controls.Add(Me.grConFirmDetails)
        Me.LayCtrlGenAcct.Controls.Add(Me.ctxtAccountName)
        Me.LayCtrlGenAcct.Controls.Add(Me.ctxtAccountCode)
        Me.LayCtrlGenAcct.Controls.Add(Me.chkCboEditFirmNo)
        Me.LayCtrlGenAcct.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayCtrlGenAcct.Images = Me.imageCollection1
        Me.LayCtrlGenAcct.Location = New System.Drawing.Point(2, 2)
        Me.LayCtrlGenAcct.Margin = New System.Windows.Forms.Padding(2)
        Me.LayCtrlGenAcct.Name = "LayCtrlGenAcct"
        Me.LayCtrlGenAcct.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(216, 385, 250, 350)
        Me.LayCtrlGenAcct.OptionsFocus.AllowFocusTabbedGroups = False
        Me.LayCtrlGenAcct.Root = Me.LayCtrlRootGrp
        Me.LayCtrlGenAcct.Size = New System.Drawing.Size(577, 160)
        Me.LayCtrlGenAcct.StyleController = Me.StyleController
        Me.LayCtrlGenAcct.TabIndex = 19
        Me.LayCtrlGenAcct.Text = "LayCtrlSubFamily"
        '
        'leGroupCode
        '
        Me.leGroupCode.Location = New System.Drawing.Point(123, 56)
        Me.leGroupCode.Margin = New System.Windows.Forms.Padding(2)
        Me.leGroupCode.Name = "leGroupCode"
        Me.leGroupCode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leGroupCode.Properties.Appearance.Options.UseFont = True
        Me.leGroupCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leGroupCode.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.leGroupCode.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("GroupCode", "Group Code", 25, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("GroupType", "Group Type", 50, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.Default)})
        Me.leGroupCode.Properties.DisplayMember = "GroupType"
        Me.leGroupCode.Properties.NullText = ""
        Me.leGroupCode.Properties.PopupWidth = 500
        Me.leGroupCode.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoFilter
        Me.leGroupCode.Properties.ValueMember = "GroupCode"
        Me.leGroupCode.Size = New System.Drawing.Size(238, 20)
        Me.leGroupCode.StyleController = Me.LayCtrlGenAcct
        Me.leGroupCode.TabIndex = 19
        '
        'grConFirmDetails
        '
        Me.grConFirmDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConFirmDetails.Location = New System.Drawing.Point(370, 56)
        Me.grConFirmDetails.MainView = Me.grVwFirmDetails
        Me.grConFirmDetails.Margin = New System.Windows.Forms.Padding(2)
        Me.grConFirmDetails.Name = "grConFirmDetails"
        Me.grConFirmDetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepChkSelect})
        Me.grConFirmDetails.Size = New System.Drawing.Size(194, 91)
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
        Me.ColSelect.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColSelect.AppearanceCell.Options.UseFont = True
        Me.ColSelect.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColSelect.AppearanceHeader.Options.UseFont = True
        Me.ColSelect.AppearanceHeader.Options.UseTextOptions = True
        Me.ColSelect.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColSelect.Caption = "Select "
        Me.ColSelect.ColumnEdit = Me.RepChkSelect
        Me.ColSelect.FieldName = "Select"
        Me.ColSelect.Name = "ColSelect"
        Me.ColSelect.Visible = True
        Me.ColSelect.VisibleIndex = 0
        Me.ColSelect.Width = 452
        '
        'RepChkSelect
        '
        Me.RepChkSelect.AutoHeight = False
        Me.RepChkSelect.Caption = "Check"
        Me.RepChkSelect.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Style5
        Me.RepChkSelect.Name = "RepChkSelect"
        Me.RepChkSelect.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        Me.RepChkSelect.ValueChecked = "1"
        Me.RepChkSelect.ValueGrayed = "0"
        Me.RepChkSelect.ValueUnchecked = "0"
        '
        'ColDPCode
        '
        Me.ColDPCode.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColDPCode.AppearanceCell.Options.UseFont = True
        Me.ColDPCode.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColDPCode.AppearanceHeader.Options.UseFont = True
        Me.ColDPCode.AppearanceHeader.Options.UseTextOptions = True
        Me.ColDPCode.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.ColDPCode.Caption = "Dp Id"
        Me.ColDPCode.FieldName = "DPId"
        Me.ColDPCode.Name = "ColDPCode"
        Me.ColDPCode.OptionsColumn.AllowEdit = False
        Me.ColDPCode.Visible = True
        Me.ColDPCode.VisibleIndex = 1
        Me.ColDPCode.Width = 728
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn3.AppearanceCell.Options.UseFont = True
        Me.GridColumn3.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn3.AppearanceHeader.Options.UseFont = True
        Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.Caption = "Company Name"
        Me.GridColumn3.FieldName = "Company"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowEdit = False
        Me.GridColumn3.Width = 163
        '
        'ColFirmNo
        '
        Me.ColFirmNo.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColFirmNo.AppearanceCell.Options.UseFont = True
        Me.ColFirmNo.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ColFirmNo.AppearanceHeader.Options.UseFont = True
        Me.ColFirmNo.Caption = "Firm No"
        Me.ColFirmNo.FieldName = "FirmNumber"
        Me.ColFirmNo.Name = "ColFirmNo"
        Me.ColFirmNo.OptionsColumn.AllowEdit = False
        '
        'ctxtAccountName
        '
        Me.ctxtAccountName.Location = New System.Drawing.Point(123, 104)
        Me.ctxtAccountName.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtAccountName.Name = "ctxtAccountName"
        Me.ctxtAccountName.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAccountName.Properties.Appearance.Options.UseFont = True
        Me.ctxtAccountName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAccountName.Properties.MaxLength = 100
        Me.ctxtAccountName.Size = New System.Drawing.Size(238, 20)
        Me.ctxtAccountName.StyleController = Me.LayCtrlGenAcct
        Me.ctxtAccountName.TabIndex = 6
        '
        'ctxtAccountCode
        '
        Me.ctxtAccountCode.Location = New System.Drawing.Point(123, 80)
        Me.ctxtAccountCode.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtAccountCode.Name = "ctxtAccountCode"
        Me.ctxtAccountCode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAccountCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtAccountCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAccountCode.Properties.MaxLength = 16
        Me.ctxtAccountCode.Size = New System.Drawing.Size(238, 20)
        Me.ctxtAccountCode.StyleController = Me.LayCtrlGenAcct
        Me.ctxtAccountCode.TabIndex = 5
        '
        'chkCboEditFirmNo
        '
        Me.chkCboEditFirmNo.Location = New System.Drawing.Point(123, 32)
        Me.chkCboEditFirmNo.Margin = New System.Windows.Forms.Padding(2)
        Me.chkCboEditFirmNo.Name = "chkCboEditFirmNo"
        Me.chkCboEditFirmNo.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCboEditFirmNo.Properties.Appearance.Options.UseFont = True
        Me.chkCboEditFirmNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.chkCboEditFirmNo.Size = New System.Drawing.Size(238, 20)
        Me.chkCboEditFirmNo.StyleController = Me.LayCtrlGenAcct
        Me.chkCboEditFirmNo.TabIndex = 4
        '
        'imageCollection1
        '
        Me.imageCollection1.ImageStream = CType(resources.GetObject("imageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imageCollection1.Images.SetKeyName(5, "industry-icon.png")
        '
        'LayCtrlRootGrp
        '
        Me.LayCtrlRootGrp.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.LayCtrlRootGrp.AppearanceGroup.Options.UseFont = True
        Me.LayCtrlRootGrp.CustomizationFormText = "LayCtrlRootGrp"
        Me.LayCtrlRootGrp.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.True
        Me.LayCtrlRootGrp.GroupBordersVisible = False
        Me.LayCtrlRootGrp.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup1})
        Me.LayCtrlRootGrp.Name = "Root"
        Me.LayCtrlRootGrp.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayCtrlRootGrp.Size = New System.Drawing.Size(577, 160)
        Me.LayCtrlRootGrp.TextVisible = False
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup1.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup1.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup1.CaptionImageOptions.Image = CType(resources.GetObject("LayoutControlGroup1.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.LayoutControlGroup1.CaptionImageOptions.ImageIndex = 3
        Me.LayoutControlGroup1.CustomizationFormText = "Sub Family Details"
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlGroup2, Me.SimpleLabelItem1, Me.SimpleLabelItem2, Me.SimpleLabelItem3, Me.LayoutControlItem3, Me.SimpleLabelItem4, Me.LayoutControlItem4, Me.EmptySpaceItem1})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(573, 156)
        Me.LayoutControlGroup1.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlGroup1.Text = "General Account Details"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.chkCboEditFirmNo
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(115, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(242, 24)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ctxtAccountCode
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(115, 48)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(242, 24)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "DP Details "
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem5})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(357, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(208, 124)
        Me.LayoutControlGroup2.Text = "DP Details "
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.grConFirmDetails
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(198, 95)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'SimpleLabelItem1
        '
        Me.SimpleLabelItem1.AllowHotTrack = False
        Me.SimpleLabelItem1.CustomizationFormText = "  Dp Id"
        Me.SimpleLabelItem1.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem1.Name = "SimpleLabelItem1"
        Me.SimpleLabelItem1.Size = New System.Drawing.Size(115, 24)
        Me.SimpleLabelItem1.Text = "  Dp Id"
        Me.SimpleLabelItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem1.TextSize = New System.Drawing.Size(41, 16)
        '
        'SimpleLabelItem2
        '
        Me.SimpleLabelItem2.AllowHotTrack = False
        Me.SimpleLabelItem2.CustomizationFormText = "  Sub-Family Code"
        Me.SimpleLabelItem2.Location = New System.Drawing.Point(0, 48)
        Me.SimpleLabelItem2.Name = "SimpleLabelItem2"
        Me.SimpleLabelItem2.Size = New System.Drawing.Size(115, 24)
        Me.SimpleLabelItem2.Text = "  Account Code"
        Me.SimpleLabelItem2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem2.TextSize = New System.Drawing.Size(90, 16)
        '
        'SimpleLabelItem3
        '
        Me.SimpleLabelItem3.AllowHotTrack = False
        Me.SimpleLabelItem3.CustomizationFormText = "  Sub-Family Name"
        Me.SimpleLabelItem3.Location = New System.Drawing.Point(0, 72)
        Me.SimpleLabelItem3.Name = "SimpleLabelItem3"
        Me.SimpleLabelItem3.Size = New System.Drawing.Size(115, 20)
        Me.SimpleLabelItem3.Text = "  Account Name"
        Me.SimpleLabelItem3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem3.TextSize = New System.Drawing.Size(95, 16)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ctxtAccountName
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(115, 72)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(242, 52)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'SimpleLabelItem4
        '
        Me.SimpleLabelItem4.AllowHotTrack = False
        Me.SimpleLabelItem4.CustomizationFormText = "  Group Code"
        Me.SimpleLabelItem4.Location = New System.Drawing.Point(0, 24)
        Me.SimpleLabelItem4.Name = "SimpleLabelItem4"
        Me.SimpleLabelItem4.Size = New System.Drawing.Size(115, 24)
        Me.SimpleLabelItem4.Text = "  Group Code"
        Me.SimpleLabelItem4.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem4.TextSize = New System.Drawing.Size(79, 16)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.leGroupCode
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(115, 24)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(242, 24)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 92)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(115, 32)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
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
        'FrmCDSLGeneralAccount
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(581, 350)
        Me.MaximumSize = New System.Drawing.Size(751, 443)
        Me.Name = "FrmCDSLGeneralAccount"
        Me.Text = "CDSL General Account"
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainPanel.ResumeLayout(False)
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayCtrlGenAcct, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayCtrlGenAcct.ResumeLayout(False)
        CType(Me.leGroupCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConFirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwFirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAccountName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAccountCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCboEditFirmNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayCtrlRootGrp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconDPDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private components As System.ComponentModel.IContainer
    Public WithEvents LayCtrlGenAcct As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayCtrlRootGrp As DevExpress.XtraLayout.LayoutControlGroup = Nothing
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup = Nothing
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem = Nothing
    Private WithEvents imageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents ctxtAccountName As DevExpress.XtraEditors.TextEdit = Nothing
    Friend WithEvents ctxtAccountCode As DevExpress.XtraEditors.TextEdit = Nothing
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem = Nothing
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem = Nothing
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup = Nothing
    Friend WithEvents SimpleLabelItem1 As DevExpress.XtraLayout.SimpleLabelItem = Nothing
    Friend WithEvents SimpleLabelItem2 As DevExpress.XtraLayout.SimpleLabelItem = Nothing
    Friend WithEvents SimpleLabelItem3 As DevExpress.XtraLayout.SimpleLabelItem = Nothing
    Public WithEvents chkCboEditFirmNo As DevExpress.XtraEditors.CheckedComboBoxEdit = Nothing
    Public WithEvents grconDPDetails As DevExpress.XtraGrid.GridControl = Nothing
    Friend WithEvents ColSelect As DevExpress.XtraGrid.Columns.GridColumn = Nothing
    Friend WithEvents ColDPCode As DevExpress.XtraGrid.Columns.GridColumn = Nothing
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn = Nothing
    Friend WithEvents ColFirmNo As DevExpress.XtraGrid.Columns.GridColumn = Nothing
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem = Nothing
    Public WithEvents grConFirmDetails As DevExpress.XtraGrid.GridControl = Nothing
    Public WithEvents grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView = Nothing
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView = Nothing
    Friend WithEvents SimpleLabelItem4 As DevExpress.XtraLayout.SimpleLabelItem = Nothing
    Friend WithEvents leGroupCode As DevExpress.XtraEditors.LookUpEdit = Nothing
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem = Nothing
    Public WithEvents RepChkSelect As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit = Nothing
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem = Nothing
End Class
