<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmLdNarrationmaster
    Inherits WindowsApplication1.FrmLdBase

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmLdNarrationmaster))
        Me.imageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.pnlTop = New DevExpress.XtraEditors.PanelControl()
        Me.LayCtrlNarration = New DevExpress.XtraLayout.LayoutControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.CmbPurposeType = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.ctxtNarrate4 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtNarrate3 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtNarrate2 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtNarrate1 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtNarrateCode = New DevExpress.XtraEditors.TextEdit()
        Me.chkCboEditFirmNo = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.grconFirmDetails = New DevExpress.XtraGrid.GridControl()
        Me.grVwFirmDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.colSelect = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepChkSelect = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.colFirmCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colCFIRMNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colGrpCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.laygrpRoot = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem2 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem3 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.pnlNarrateInfo = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl23 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl28 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl29 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl30 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl22 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl24 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl25 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl26 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl27 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainPanel.SuspendLayout()
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTop.SuspendLayout()
        CType(Me.LayCtrlNarration, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayCtrlNarration.SuspendLayout()
        CType(Me.CmbPurposeType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNarrate4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNarrate3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNarrate2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNarrate1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNarrateCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCboEditFirmNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconFirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwFirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.laygrpRoot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlNarrateInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlNarrateInfo.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StyleController
        '
        Me.StyleController.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController.AppearanceFocused.Options.UseBackColor = True
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'MainPanel
        '
        Me.MainPanel.Controls.Add(Me.PanelControl2)
        Me.MainPanel.Controls.Add(Me.pnlNarrateInfo)
        Me.MainPanel.Controls.Add(Me.PanelControl1)
        Me.MainPanel.Controls.Add(Me.pnlTop)
        Me.MainPanel.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MainPanel.Size = New System.Drawing.Size(774, 542)
        Me.MainPanel.Controls.SetChildIndex(Me.pnlTop, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.PanelControl1, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.pnlNarrateInfo, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.PanelControl2, 0)
        Me.MainPanel.Controls.SetChildIndex(Me.grConAllData, 0)
        '
        'grConAllData
        '
        Me.grConAllData.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConAllData.Location = New System.Drawing.Point(2, 515)
        Me.grConAllData.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grConAllData.Size = New System.Drawing.Size(770, 25)
        '
        'imageCollection1
        '
        Me.imageCollection1.ImageStream = CType(resources.GetObject("imageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imageCollection1.Images.SetKeyName(5, "Color_22.png")
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.LayCtrlNarration)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(2, 2)
        Me.pnlTop.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(770, 208)
        Me.pnlTop.TabIndex = 18
        '
        'LayCtrlNarration
        '
        Me.LayCtrlNarration.Controls.Add(Me.LabelControl11)
        Me.LayCtrlNarration.Controls.Add(Me.CmbPurposeType)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtNarrate4)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtNarrate3)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtNarrate2)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtNarrate1)
        Me.LayCtrlNarration.Controls.Add(Me.ctxtNarrateCode)
        Me.LayCtrlNarration.Controls.Add(Me.chkCboEditFirmNo)
        Me.LayCtrlNarration.Controls.Add(Me.grconFirmDetails)
        Me.LayCtrlNarration.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayCtrlNarration.Images = Me.imageCollection1
        Me.LayCtrlNarration.Location = New System.Drawing.Point(2, 2)
        Me.LayCtrlNarration.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LayCtrlNarration.Name = "LayCtrlNarration"
        Me.LayCtrlNarration.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(948, 107, 250, 350)
        Me.LayCtrlNarration.OptionsFocus.AllowFocusTabbedGroups = False
        Me.LayCtrlNarration.Root = Me.laygrpRoot
        Me.LayCtrlNarration.Size = New System.Drawing.Size(766, 204)
        Me.LayCtrlNarration.StyleController = Me.StyleController
        Me.LayCtrlNarration.TabIndex = 4
        Me.LayCtrlNarration.Text = "LayoutControl1"
        '
        'LabelControl11
        '
        Me.LabelControl11.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl11.Location = New System.Drawing.Point(244, 55)
        Me.LabelControl11.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(95, 14)
        Me.LabelControl11.StyleController = Me.LayCtrlNarration
        Me.LabelControl11.TabIndex = 25
        Me.LabelControl11.Text = "Purpose Heading"
        '
        'CmbPurposeType
        '
        Me.CmbPurposeType.Location = New System.Drawing.Point(343, 55)
        Me.CmbPurposeType.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.CmbPurposeType.Name = "CmbPurposeType"
        Me.CmbPurposeType.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.CmbPurposeType.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbPurposeType.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CmbPurposeType.Properties.Appearance.Options.UseBackColor = True
        Me.CmbPurposeType.Properties.Appearance.Options.UseFont = True
        Me.CmbPurposeType.Properties.Appearance.Options.UseForeColor = True
        Me.CmbPurposeType.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.CmbPurposeType.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbPurposeType.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.CmbPurposeType.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.CmbPurposeType.Properties.AppearanceDisabled.Options.UseFont = True
        Me.CmbPurposeType.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.CmbPurposeType.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.CmbPurposeType.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbPurposeType.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.CmbPurposeType.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.CmbPurposeType.Properties.AppearanceDropDown.Options.UseFont = True
        Me.CmbPurposeType.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.CmbPurposeType.Properties.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.CmbPurposeType.Properties.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmbPurposeType.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.CmbPurposeType.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.CmbPurposeType.Properties.AppearanceFocused.Options.UseFont = True
        Me.CmbPurposeType.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.CmbPurposeType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CmbPurposeType.Properties.DropDownRows = 15
        Me.CmbPurposeType.Properties.Items.AddRange(New Object() {"1001- Vendor ", "1021-Change in Address of Office, Work Site, Factory, etc.", "1041-Job Charge - Sub Contractor", "1061-Cordination Engineers &Ald Exp", "1071-Project Work Traveling & Cons", "1081-Home Traveling & Conveyance", "1101-Advertisement", "1121-Scrap Sales", "1151-Other Operating Increme/Income", "1181-Exchange Differences", "1201-Commision income", "1221-Interest on Fixed Deposit", "1241-Maturity Amount", "Purpose Item 14", "Purpose Item 15"})
        Me.CmbPurposeType.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.CmbPurposeType.Size = New System.Drawing.Size(159, 20)
        Me.CmbPurposeType.StyleController = Me.LayCtrlNarration
        Me.CmbPurposeType.TabIndex = 24
        '
        'ctxtNarrate4
        '
        Me.ctxtNarrate4.Location = New System.Drawing.Point(122, 151)
        Me.ctxtNarrate4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtNarrate4.Name = "ctxtNarrate4"
        Me.ctxtNarrate4.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtNarrate4.Properties.Appearance.Options.UseFont = True
        Me.ctxtNarrate4.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtNarrate4.Size = New System.Drawing.Size(380, 20)
        Me.ctxtNarrate4.StyleController = Me.LayCtrlNarration
        Me.ctxtNarrate4.TabIndex = 23
        '
        'ctxtNarrate3
        '
        Me.ctxtNarrate3.Location = New System.Drawing.Point(122, 127)
        Me.ctxtNarrate3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtNarrate3.Name = "ctxtNarrate3"
        Me.ctxtNarrate3.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtNarrate3.Properties.Appearance.Options.UseFont = True
        Me.ctxtNarrate3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtNarrate3.Size = New System.Drawing.Size(380, 20)
        Me.ctxtNarrate3.StyleController = Me.LayCtrlNarration
        Me.ctxtNarrate3.TabIndex = 22
        '
        'ctxtNarrate2
        '
        Me.ctxtNarrate2.Location = New System.Drawing.Point(122, 103)
        Me.ctxtNarrate2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtNarrate2.Name = "ctxtNarrate2"
        Me.ctxtNarrate2.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtNarrate2.Properties.Appearance.Options.UseFont = True
        Me.ctxtNarrate2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtNarrate2.Size = New System.Drawing.Size(380, 20)
        Me.ctxtNarrate2.StyleController = Me.LayCtrlNarration
        Me.ctxtNarrate2.TabIndex = 21
        '
        'ctxtNarrate1
        '
        Me.ctxtNarrate1.Location = New System.Drawing.Point(122, 79)
        Me.ctxtNarrate1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtNarrate1.Name = "ctxtNarrate1"
        Me.ctxtNarrate1.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtNarrate1.Properties.Appearance.Options.UseFont = True
        Me.ctxtNarrate1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtNarrate1.Size = New System.Drawing.Size(380, 20)
        Me.ctxtNarrate1.StyleController = Me.LayCtrlNarration
        Me.ctxtNarrate1.TabIndex = 20
        '
        'ctxtNarrateCode
        '
        Me.ctxtNarrateCode.Location = New System.Drawing.Point(122, 55)
        Me.ctxtNarrateCode.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ctxtNarrateCode.Name = "ctxtNarrateCode"
        Me.ctxtNarrateCode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtNarrateCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtNarrateCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtNarrateCode.Size = New System.Drawing.Size(118, 20)
        Me.ctxtNarrateCode.StyleController = Me.LayCtrlNarration
        Me.ctxtNarrateCode.TabIndex = 19
        '
        'chkCboEditFirmNo
        '
        Me.chkCboEditFirmNo.Location = New System.Drawing.Point(122, 31)
        Me.chkCboEditFirmNo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chkCboEditFirmNo.Name = "chkCboEditFirmNo"
        Me.chkCboEditFirmNo.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCboEditFirmNo.Properties.Appearance.Options.UseFont = True
        Me.chkCboEditFirmNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.chkCboEditFirmNo.Size = New System.Drawing.Size(380, 20)
        Me.chkCboEditFirmNo.StyleController = Me.LayCtrlNarration
        Me.chkCboEditFirmNo.TabIndex = 18
        '
        'grconFirmDetails
        '
        Me.grconFirmDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grconFirmDetails.Location = New System.Drawing.Point(510, 58)
        Me.grconFirmDetails.MainView = Me.grVwFirmDetails
        Me.grconFirmDetails.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grconFirmDetails.Name = "grconFirmDetails"
        Me.grconFirmDetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepChkSelect})
        Me.grconFirmDetails.Size = New System.Drawing.Size(246, 130)
        Me.grconFirmDetails.TabIndex = 15
        Me.grconFirmDetails.TabStop = False
        Me.grconFirmDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwFirmDetails})
        '
        'grVwFirmDetails
        '
        Me.grVwFirmDetails.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.colSelect, Me.colFirmCode, Me.colCFIRMNAME, Me.colGrpCode})
        Me.grVwFirmDetails.DetailHeight = 272
        Me.grVwFirmDetails.FixedLineWidth = 3
        Me.grVwFirmDetails.GridControl = Me.grconFirmDetails
        Me.grVwFirmDetails.Name = "grVwFirmDetails"
        Me.grVwFirmDetails.OptionsBehavior.Editable = False
        Me.grVwFirmDetails.OptionsView.ShowGroupPanel = False
        '
        'colSelect
        '
        Me.colSelect.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colSelect.AppearanceCell.Options.UseFont = True
        Me.colSelect.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.colSelect.AppearanceHeader.Options.UseFont = True
        Me.colSelect.AppearanceHeader.Options.UseTextOptions = True
        Me.colSelect.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colSelect.Caption = "Choose"
        Me.colSelect.ColumnEdit = Me.RepChkSelect
        Me.colSelect.FieldName = "choose"
        Me.colSelect.MinWidth = 15
        Me.colSelect.Name = "colSelect"
        Me.colSelect.Visible = True
        Me.colSelect.VisibleIndex = 0
        Me.colSelect.Width = 37
        '
        'RepChkSelect
        '
        Me.RepChkSelect.AutoHeight = False
        Me.RepChkSelect.Caption = "Check"
        Me.RepChkSelect.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.RepChkSelect.Name = "RepChkSelect"
        Me.RepChkSelect.ValueChecked = "True"
        Me.RepChkSelect.ValueGrayed = "False"
        Me.RepChkSelect.ValueUnchecked = "False"
        '
        'colFirmCode
        '
        Me.colFirmCode.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colFirmCode.AppearanceCell.Options.UseFont = True
        Me.colFirmCode.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.colFirmCode.AppearanceHeader.Options.UseFont = True
        Me.colFirmCode.AppearanceHeader.Options.UseTextOptions = True
        Me.colFirmCode.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colFirmCode.Caption = "Firm Code"
        Me.colFirmCode.FieldName = "FirmNo"
        Me.colFirmCode.MinWidth = 15
        Me.colFirmCode.Name = "colFirmCode"
        Me.colFirmCode.OptionsColumn.AllowEdit = False
        Me.colFirmCode.Width = 56
        '
        'colCFIRMNAME
        '
        Me.colCFIRMNAME.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colCFIRMNAME.AppearanceCell.Options.UseFont = True
        Me.colCFIRMNAME.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.colCFIRMNAME.AppearanceHeader.Options.UseFont = True
        Me.colCFIRMNAME.AppearanceHeader.Options.UseTextOptions = True
        Me.colCFIRMNAME.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colCFIRMNAME.Caption = "Frim Name"
        Me.colCFIRMNAME.FieldName = "CFIRMNAME"
        Me.colCFIRMNAME.MinWidth = 15
        Me.colCFIRMNAME.Name = "colCFIRMNAME"
        Me.colCFIRMNAME.OptionsColumn.AllowEdit = False
        Me.colCFIRMNAME.Visible = True
        Me.colCFIRMNAME.VisibleIndex = 1
        Me.colCFIRMNAME.Width = 122
        '
        'colGrpCode
        '
        Me.colGrpCode.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.colGrpCode.AppearanceCell.Options.UseFont = True
        Me.colGrpCode.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.colGrpCode.AppearanceHeader.Options.UseFont = True
        Me.colGrpCode.AppearanceHeader.Options.UseTextOptions = True
        Me.colGrpCode.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.colGrpCode.Caption = "Grp Code"
        Me.colGrpCode.FieldName = "GCODE"
        Me.colGrpCode.MinWidth = 15
        Me.colGrpCode.Name = "colGrpCode"
        Me.colGrpCode.Width = 56
        '
        'laygrpRoot
        '
        Me.laygrpRoot.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold)
        Me.laygrpRoot.AppearanceGroup.Options.UseFont = True
        Me.laygrpRoot.CustomizationFormText = "laygrpNarrate"
        Me.laygrpRoot.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.laygrpRoot.GroupBordersVisible = False
        Me.laygrpRoot.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup3})
        Me.laygrpRoot.Name = "Root"
        Me.laygrpRoot.Padding = New DevExpress.XtraLayout.Utils.Padding(1, 1, 3, 3)
        Me.laygrpRoot.Size = New System.Drawing.Size(766, 204)
        Me.laygrpRoot.TextVisible = False
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup3.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlGroup3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup3.AppearanceTabPage.Header.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlGroup3.AppearanceTabPage.Header.Options.UseFont = True
        Me.LayoutControlGroup3.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlGroup3.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.LayoutControlGroup3.CaptionImageOptions.Image = CType(resources.GetObject("LayoutControlGroup3.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.LayoutControlGroup3.CaptionImageOptions.ImageIndex = 3
        Me.LayoutControlGroup3.CustomizationFormText = "Narration Details"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlGroup2, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.SimpleLabelItem1, Me.SimpleLabelItem2, Me.SimpleLabelItem3, Me.EmptySpaceItem1, Me.LayoutControlItem8, Me.LayoutControlItem9})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(1, 1, 3, 3)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(764, 198)
        Me.LayoutControlGroup3.Spacing = New DevExpress.XtraLayout.Utils.Padding(1, 1, 1, 1)
        Me.LayoutControlGroup3.Text = "Narration Details"
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.chkCboEditFirmNo
        Me.LayoutControlItem2.CustomizationFormText = "FirmNo"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(116, 0)
        Me.LayoutControlItem2.Name = "FirmNo"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(384, 24)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(500, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(1, 1, 3, 3)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(258, 167)
        Me.LayoutControlGroup2.Text = "LayoutControlGroup2"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.grconFirmDetails
        Me.LayoutControlItem1.CustomizationFormText = "Output Module "
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "Output Module "
        Me.LayoutControlItem1.Size = New System.Drawing.Size(250, 134)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ctxtNarrateCode
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(116, 24)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(122, 24)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ctxtNarrate1
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(116, 48)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(384, 24)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.ctxtNarrate2
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(116, 72)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(384, 24)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.ctxtNarrate3
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(116, 96)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(384, 24)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.ctxtNarrate4
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(116, 120)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(384, 47)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'SimpleLabelItem1
        '
        Me.SimpleLabelItem1.AllowHotTrack = False
        Me.SimpleLabelItem1.CustomizationFormText = "SimpleLabelItem1"
        Me.SimpleLabelItem1.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem1.Name = "SimpleLabelItem1"
        Me.SimpleLabelItem1.Size = New System.Drawing.Size(116, 24)
        Me.SimpleLabelItem1.Text = "Firm Info"
        Me.SimpleLabelItem1.TextSize = New System.Drawing.Size(74, 16)
        '
        'SimpleLabelItem2
        '
        Me.SimpleLabelItem2.AllowHotTrack = False
        Me.SimpleLabelItem2.CustomizationFormText = "SimpleLabelItem2"
        Me.SimpleLabelItem2.Location = New System.Drawing.Point(0, 24)
        Me.SimpleLabelItem2.Name = "SimpleLabelItem2"
        Me.SimpleLabelItem2.Size = New System.Drawing.Size(116, 24)
        Me.SimpleLabelItem2.Text = "Narration Code"
        Me.SimpleLabelItem2.TextSize = New System.Drawing.Size(74, 16)
        '
        'SimpleLabelItem3
        '
        Me.SimpleLabelItem3.AllowHotTrack = False
        Me.SimpleLabelItem3.CustomizationFormText = "SimpleLabelItem3"
        Me.SimpleLabelItem3.Location = New System.Drawing.Point(0, 48)
        Me.SimpleLabelItem3.Name = "SimpleLabelItem3"
        Me.SimpleLabelItem3.Size = New System.Drawing.Size(116, 24)
        Me.SimpleLabelItem3.Text = "Narrate Line 1"
        Me.SimpleLabelItem3.TextSize = New System.Drawing.Size(74, 16)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 72)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(116, 95)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem8.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem8.Control = Me.CmbPurposeType
        Me.LayoutControlItem8.CustomizationFormText = "Purpose Heading"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(337, 24)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(163, 24)
        Me.LayoutControlItem8.Text = "Purpose Heading"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.LabelControl11
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(238, 24)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(99, 24)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextVisible = False
        '
        'pnlNarrateInfo
        '
        Me.pnlNarrateInfo.Controls.Add(Me.LabelControl8)
        Me.pnlNarrateInfo.Controls.Add(Me.LabelControl9)
        Me.pnlNarrateInfo.Controls.Add(Me.LabelControl10)
        Me.pnlNarrateInfo.Controls.Add(Me.LabelControl5)
        Me.pnlNarrateInfo.Controls.Add(Me.LabelControl4)
        Me.pnlNarrateInfo.Controls.Add(Me.LabelControl3)
        Me.pnlNarrateInfo.Controls.Add(Me.LabelControl2)
        Me.pnlNarrateInfo.Controls.Add(Me.LabelControl1)
        Me.pnlNarrateInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlNarrateInfo.Location = New System.Drawing.Point(2, 316)
        Me.pnlNarrateInfo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.pnlNarrateInfo.Name = "pnlNarrateInfo"
        Me.pnlNarrateInfo.Size = New System.Drawing.Size(770, 101)
        Me.pnlNarrateInfo.TabIndex = 5
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.LabelControl8.Appearance.Options.UseForeColor = True
        Me.LabelControl8.Location = New System.Drawing.Point(279, 44)
        Me.LabelControl8.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(182, 16)
        Me.LabelControl8.StyleController = Me.StyleController
        Me.LabelControl8.TabIndex = 15
        Me.LabelControl8.Text = "The Narration will be displayed here"
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.LabelControl9.Appearance.Options.UseForeColor = True
        Me.LabelControl9.Location = New System.Drawing.Point(279, 26)
        Me.LabelControl9.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(178, 16)
        Me.LabelControl9.StyleController = Me.StyleController
        Me.LabelControl9.TabIndex = 14
        Me.LabelControl9.Text = "Press Tab key to  move next field "
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Appearance.Options.UseFont = True
        Me.LabelControl10.Location = New System.Drawing.Point(279, 8)
        Me.LabelControl10.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(109, 14)
        Me.LabelControl10.TabIndex = 13
        Me.LabelControl10.Text = "[Shift] + [A] for Add"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.LabelControl5.Appearance.Options.UseForeColor = True
        Me.LabelControl5.Location = New System.Drawing.Point(8, 80)
        Me.LabelControl5.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(86, 16)
        Me.LabelControl5.StyleController = Me.StyleController
        Me.LabelControl5.TabIndex = 12
        Me.LabelControl5.Text = "Narration Line 4"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.LabelControl4.Appearance.Options.UseForeColor = True
        Me.LabelControl4.Location = New System.Drawing.Point(8, 62)
        Me.LabelControl4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(160, 16)
        Me.LabelControl4.StyleController = Me.StyleController
        Me.LabelControl4.TabIndex = 11
        Me.LabelControl4.Text = "Narration Line 3"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.LabelControl3.Appearance.Options.UseForeColor = True
        Me.LabelControl3.Location = New System.Drawing.Point(8, 44)
        Me.LabelControl3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(93, 16)
        Me.LabelControl3.StyleController = Me.StyleController
        Me.LabelControl3.TabIndex = 10
        Me.LabelControl3.Text = "Narration Line  2"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.LabelControl2.Appearance.Options.UseForeColor = True
        Me.LabelControl2.Location = New System.Drawing.Point(8, 26)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(193, 16)
        Me.LabelControl2.StyleController = Me.StyleController
        Me.LabelControl2.TabIndex = 9
        Me.LabelControl2.Text = "Narration Line 1 and Default Narration"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(8, 5)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(230, 14)
        Me.LabelControl1.TabIndex = 8
        Me.LabelControl1.Text = "[Alt] + [X] to delete the data from grid only"
        '
        'LabelControl19
        '
        Me.LabelControl19.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl19.Appearance.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.LabelControl19.Appearance.Options.UseFont = True
        Me.LabelControl19.Location = New System.Drawing.Point(470, 8)
        Me.LabelControl19.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(205, 14)
        Me.LabelControl19.StyleController = Me.StyleController
        Me.LabelControl19.TabIndex = 18
        Me.LabelControl19.Text = "Press Tab key to  move next field "
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.LabelControl23)
        Me.PanelControl2.Controls.Add(Me.LabelControl28)
        Me.PanelControl2.Controls.Add(Me.LabelControl29)
        Me.PanelControl2.Controls.Add(Me.LabelControl30)
        Me.PanelControl2.Controls.Add(Me.LabelControl19)
        Me.PanelControl2.Controls.Add(Me.LabelControl20)
        Me.PanelControl2.Controls.Add(Me.LabelControl21)
        Me.PanelControl2.Controls.Add(Me.LabelControl22)
        Me.PanelControl2.Controls.Add(Me.LabelControl24)
        Me.PanelControl2.Controls.Add(Me.LabelControl25)
        Me.PanelControl2.Controls.Add(Me.LabelControl26)
        Me.PanelControl2.Controls.Add(Me.LabelControl27)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl2.Location = New System.Drawing.Point(2, 417)
        Me.PanelControl2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(770, 106)
        Me.PanelControl2.TabIndex = 20
        '
        'LabelControl23
        '
        Me.LabelControl23.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.LabelControl23.Appearance.Options.UseForeColor = True
        Me.LabelControl23.Location = New System.Drawing.Point(470, 80)
        Me.LabelControl23.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(126, 16)
        Me.LabelControl23.StyleController = Me.StyleController
        Me.LabelControl23.TabIndex = 22
        Me.LabelControl23.Text = "[Ctrl] + [S]or F6 to Save"
        '
        'LabelControl28
        '
        Me.LabelControl28.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.LabelControl28.Appearance.Options.UseForeColor = True
        Me.LabelControl28.Location = New System.Drawing.Point(470, 44)
        Me.LabelControl28.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl28.Name = "LabelControl28"
        Me.LabelControl28.Size = New System.Drawing.Size(76, 16)
        Me.LabelControl28.StyleController = Me.StyleController
        Me.LabelControl28.TabIndex = 21
        Me.LabelControl28.Text = "[Esc] to Exit"
        '
        'LabelControl29
        '
        Me.LabelControl29.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.LabelControl29.Appearance.Options.UseForeColor = True
        Me.LabelControl29.Location = New System.Drawing.Point(470, 62)
        Me.LabelControl29.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl29.Name = "LabelControl29"
        Me.LabelControl29.Size = New System.Drawing.Size(102, 16)
        Me.LabelControl29.StyleController = Me.StyleController
        Me.LabelControl29.TabIndex = 20
        Me.LabelControl29.Text = "[Ctrl] + [F] to Find"
        '
        'LabelControl30
        '
        Me.LabelControl30.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.LabelControl30.Appearance.Options.UseForeColor = True
        Me.LabelControl30.Location = New System.Drawing.Point(470, 26)
        Me.LabelControl30.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl30.Name = "LabelControl30"
        Me.LabelControl30.Size = New System.Drawing.Size(83, 16)
        Me.LabelControl30.StyleController = Me.StyleController
        Me.LabelControl30.TabIndex = 19
        Me.LabelControl30.Text = "[F3]  to Edit"
        '
        'LabelControl20
        '
        Me.LabelControl20.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl20.Appearance.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.LabelControl20.Appearance.Options.UseFont = True
        Me.LabelControl20.Location = New System.Drawing.Point(9, 8)
        Me.LabelControl20.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(114, 14)
        Me.LabelControl20.StyleController = Me.StyleController
        Me.LabelControl20.TabIndex = 18
        Me.LabelControl20.Text = "Quick Instruction..."
        '
        'LabelControl21
        '
        Me.LabelControl21.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.LabelControl21.Appearance.Options.UseForeColor = True
        Me.LabelControl21.Location = New System.Drawing.Point(279, 44)
        Me.LabelControl21.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(110, 16)
        Me.LabelControl21.StyleController = Me.StyleController
        Me.LabelControl21.TabIndex = 15
        Me.LabelControl21.Text = "Tally [Period of Tally ]"
        '
        'LabelControl22
        '
        Me.LabelControl22.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.LabelControl22.Appearance.Options.UseForeColor = True
        Me.LabelControl22.Location = New System.Drawing.Point(279, 28)
        Me.LabelControl22.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(166, 16)
        Me.LabelControl22.StyleController = Me.StyleController
        Me.LabelControl22.TabIndex = 14
        Me.LabelControl22.Text = "Tab for next field -[Ctrl]+Tab"
        '
        'LabelControl24
        '
        Me.LabelControl24.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.LabelControl24.Appearance.Options.UseForeColor = True
        Me.LabelControl24.Location = New System.Drawing.Point(279, 62)
        Me.LabelControl24.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Size = New System.Drawing.Size(93, 16)
        Me.LabelControl24.StyleController = Me.StyleController
        Me.LabelControl24.TabIndex = 12
        Me.LabelControl24.Text = "]  revert back"
        '
        'LabelControl25
        '
        Me.LabelControl25.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.LabelControl25.Appearance.Options.UseForeColor = True
        Me.LabelControl25.Location = New System.Drawing.Point(8, 62)
        Me.LabelControl25.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl25.Name = "LabelControl25"
        Me.LabelControl25.Size = New System.Drawing.Size(89, 16)
        Me.LabelControl25.StyleController = Me.StyleController
        Me.LabelControl25.TabIndex = 11
        Me.LabelControl25.Text = "[Ctrl] + [N]"
        '
        'LabelControl26
        '
        Me.LabelControl26.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.LabelControl26.Appearance.Options.UseForeColor = True
        Me.LabelControl26.Location = New System.Drawing.Point(8, 44)
        Me.LabelControl26.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl26.Name = "LabelControl26"
        Me.LabelControl26.Size = New System.Drawing.Size(85, 16)
        Me.LabelControl26.StyleController = Me.StyleController
        Me.LabelControl26.TabIndex = 10
        Me.LabelControl26.Text = "[Right Arrow] "
        '
        'LabelControl27
        '
        Me.LabelControl27.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.LabelControl27.Appearance.Options.UseForeColor = True
        Me.LabelControl27.Location = New System.Drawing.Point(8, 28)
        Me.LabelControl27.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl27.Name = "LabelControl27"
        Me.LabelControl27.Size = New System.Drawing.Size(91, 16)
        Me.LabelControl27.StyleController = Me.StyleController
        Me.LabelControl27.TabIndex = 9
        Me.LabelControl27.Text = "[Down arrow]"
        '
        'LabelControl16
        '
        Me.LabelControl16.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl16.Appearance.FontStyleDelta = System.Drawing.FontStyle.Bold
        Me.LabelControl16.Appearance.Options.UseFont = True
        Me.LabelControl16.Location = New System.Drawing.Point(8, 5)
        Me.LabelControl16.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(163, 14)
        Me.LabelControl16.StyleController = Me.StyleController
        Me.LabelControl16.TabIndex = 8
        Me.LabelControl16.Text = "Quick Instruction...other"
        '
        'LabelControl15
        '
        Me.LabelControl15.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.LabelControl15.Appearance.Options.UseForeColor = True
        Me.LabelControl15.Location = New System.Drawing.Point(8, 28)
        Me.LabelControl15.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(172, 16)
        Me.LabelControl15.StyleController = Me.StyleController
        Me.LabelControl15.TabIndex = 9
        Me.LabelControl15.Text = "Show Grid - [Ctrl] + [Down]"
        '
        'LabelControl14
        '
        Me.LabelControl14.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.LabelControl14.Appearance.Options.UseForeColor = True
        Me.LabelControl14.Location = New System.Drawing.Point(279, 28)
        Me.LabelControl14.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(93, 16)
        Me.LabelControl14.StyleController = Me.StyleController
        Me.LabelControl14.TabIndex = 10
        Me.LabelControl14.Text = "Narration Line  2"
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.LabelControl13.Appearance.Options.UseForeColor = True
        Me.LabelControl13.Location = New System.Drawing.Point(8, 46)
        Me.LabelControl13.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(89, 16)
        Me.LabelControl13.StyleController = Me.StyleController
        Me.LabelControl13.TabIndex = 11
        Me.LabelControl13.Text = "Delete- [Alt]+X"
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.LabelControl12.Appearance.Options.UseForeColor = True
        Me.LabelControl12.Location = New System.Drawing.Point(279, 46)
        Me.LabelControl12.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(154, 16)
        Me.LabelControl12.StyleController = Me.StyleController
        Me.LabelControl12.TabIndex = 12
        Me.LabelControl12.Text = "Next Record Arrow key Up "
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.LabelControl7.Appearance.Options.UseForeColor = True
        Me.LabelControl7.Location = New System.Drawing.Point(8, 64)
        Me.LabelControl7.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(83, 16)
        Me.LabelControl7.StyleController = Me.StyleController
        Me.LabelControl7.TabIndex = 14
        Me.LabelControl7.Text = "<Enter>=Zoom"
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.LabelControl6.Appearance.Options.UseForeColor = True
        Me.LabelControl6.Location = New System.Drawing.Point(279, 64)
        Me.LabelControl6.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(136, 16)
        Me.LabelControl6.StyleController = Me.StyleController
        Me.LabelControl6.TabIndex = 15
        Me.LabelControl6.Text = "Enter to Select the Row"
        '
        'LabelControl17
        '
        Me.LabelControl17.Appearance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(53, Byte), Integer))
        Me.LabelControl17.Appearance.Options.UseForeColor = True
        Me.LabelControl17.Location = New System.Drawing.Point(8, 84)
        Me.LabelControl17.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(193, 16)
        Me.LabelControl17.StyleController = Me.StyleController
        Me.LabelControl17.TabIndex = 16
        Me.LabelControl17.Text = "<Enter> = view data without selected "
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.LabelControl17)
        Me.PanelControl1.Controls.Add(Me.LabelControl6)
        Me.PanelControl1.Controls.Add(Me.LabelControl7)
        Me.PanelControl1.Controls.Add(Me.LabelControl12)
        Me.PanelControl1.Controls.Add(Me.LabelControl13)
        Me.PanelControl1.Controls.Add(Me.LabelControl14)
        Me.PanelControl1.Controls.Add(Me.LabelControl15)
        Me.PanelControl1.Controls.Add(Me.LabelControl16)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(2, 210)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(770, 106)
        Me.PanelControl1.TabIndex = 19
        '
        'FrmLdNarrationmaster
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(774, 596)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.MaximumSize = New System.Drawing.Size(784, 850)
        Me.Name = "FrmLdNarrationmaster"
        Me.Text = "Narration Master Creation"
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MainPanel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainPanel.ResumeLayout(False)
        CType(Me.grConAllData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.moDataTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTop.ResumeLayout(False)
        CType(Me.LayCtrlNarration, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayCtrlNarration.ResumeLayout(False)
        CType(Me.CmbPurposeType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNarrate4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNarrate3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNarrate2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNarrate1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNarrateCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCboEditFirmNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconFirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwFirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepChkSelect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.laygrpRoot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlNarrateInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlNarrateInfo.ResumeLayout(False)
        Me.pnlNarrateInfo.PerformLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents imageCollection1 As DevExpress.Utils.ImageCollection
    Friend WithEvents pnlTop As DevExpress.XtraEditors.PanelControl
    Friend WithEvents pnlNarrateInfo As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl8 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl9 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl10 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayCtrlNarration As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ctxtNarrate4 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtNarrate3 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtNarrate2 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtNarrate1 As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtNarrateCode As DevExpress.XtraEditors.TextEdit
    Public WithEvents chkCboEditFirmNo As DevExpress.XtraEditors.CheckedComboBoxEdit
    Public WithEvents grconFirmDetails As DevExpress.XtraGrid.GridControl
    Public WithEvents grVwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents colSelect As DevExpress.XtraGrid.Columns.GridColumn
    Public WithEvents RepChkSelect As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents colFirmCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colCFIRMNAME As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents colGrpCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents laygrpRoot As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem1 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem2 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem3 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents CmbPurposeType As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LabelControl11 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LabelControl19 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl20 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl21 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl22 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl24 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl25 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl26 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl27 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl23 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl28 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl29 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl30 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl17 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl12 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl13 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl14 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl15 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl16 As DevExpress.XtraEditors.LabelControl
End Class
