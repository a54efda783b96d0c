<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usrAcEkycBankandIncome
    Inherits DevExpress.XtraEditors.XtraUserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.GrConMain = New DevExpress.XtraGrid.GridControl()
        Me.GrVwMain = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GroupControl5 = New DevExpress.XtraEditors.GroupControl()
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl()
        Me.leipvflag = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtfhkraIPVPersonname = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtfhkraIPVDesignation = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtfhkraIPVOrgname = New DevExpress.XtraEditors.TextEdit()
        Me.ddpfhkraipvdate = New DevExpress.XtraEditors.DateEdit()
        Me.leCorrAddressType = New DevExpress.XtraEditors.LookUpEdit()
        Me.lePermanentAddressType = New DevExpress.XtraEditors.LookUpEdit()
        Me.ddpkycDeclarationDate = New DevExpress.XtraEditors.DateEdit()
        Me.ctxtDeclarationplace = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem233 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem234 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblfhkraipvdate = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem235 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem740 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem734 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem733 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem739 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ctxtAnnualIncome = New DevExpress.XtraEditors.TextEdit()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.LayoutControlincome = New DevExpress.XtraLayout.LayoutControl()
        Me.ctxtNetworthAmount = New DevExpress.XtraEditors.TextEdit()
        Me.ddpNetworthDate = New DevExpress.XtraEditors.DateEdit()
        Me.leAnnualIncome = New DevExpress.XtraEditors.LookUpEdit()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.StyleController1 = New DevExpress.XtraEditors.StyleController(Me.components)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.GrConMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrVwMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl5.SuspendLayout()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl2.SuspendLayout()
        CType(Me.leipvflag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtfhkraIPVPersonname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtfhkraIPVDesignation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtfhkraIPVOrgname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpfhkraipvdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpfhkraipvdate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leCorrAddressType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lePermanentAddressType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpkycDeclarationDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpkycDeclarationDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtDeclarationplace.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem233, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem234, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblfhkraipvdate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem235, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem740, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem734, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem733, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem739, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAnnualIncome.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.LayoutControlincome, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControlincome.SuspendLayout()
        CType(Me.ctxtNetworthAmount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpNetworthDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpNetworthDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leAnnualIncome.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.75!)
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.SplitContainerControl1)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupControl1.Size = New System.Drawing.Size(716, 489)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Bank and Income Details"
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Horizontal = False
        Me.SplitContainerControl1.Location = New System.Drawing.Point(2, 25)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.GroupControl2)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.GroupControl5)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.GroupControl3)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(712, 462)
        Me.SplitContainerControl1.SplitterPosition = 169
        Me.SplitContainerControl1.TabIndex = 0
        '
        'GroupControl2
        '
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.GroupControl2.Controls.Add(Me.GrConMain)
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl2.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(712, 169)
        Me.GroupControl2.TabIndex = 0
        Me.GroupControl2.Text = "List of Bank "
        '
        'GrConMain
        '
        Me.GrConMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrConMain.Location = New System.Drawing.Point(2, 23)
        Me.GrConMain.MainView = Me.GrVwMain
        Me.GrConMain.Name = "GrConMain"
        Me.GrConMain.Size = New System.Drawing.Size(708, 144)
        Me.GrConMain.TabIndex = 4
        Me.GrConMain.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GrVwMain})
        '
        'GrVwMain
        '
        Me.GrVwMain.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GrVwMain.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GrVwMain.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.GrVwMain.ColumnPanelRowHeight = 40
        Me.GrVwMain.CustomizationFormBounds = New System.Drawing.Rectangle(639, 273, 210, 312)
        Me.GrVwMain.GridControl = Me.GrConMain
        Me.GrVwMain.Name = "GrVwMain"
        Me.GrVwMain.OptionsBehavior.Editable = False
        Me.GrVwMain.OptionsView.BestFitMode = DevExpress.XtraGrid.Views.Grid.GridBestFitMode.Full
        Me.GrVwMain.OptionsView.ColumnAutoWidth = False
        Me.GrVwMain.OptionsView.ShowAutoFilterRow = True
        Me.GrVwMain.OptionsView.ShowGroupPanel = False
        '
        'GroupControl5
        '
        Me.GroupControl5.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GroupControl5.AppearanceCaption.Options.UseFont = True
        Me.GroupControl5.Controls.Add(Me.LayoutControl2)
        Me.GroupControl5.Controls.Add(Me.ctxtAnnualIncome)
        Me.GroupControl5.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl5.Location = New System.Drawing.Point(0, 98)
        Me.GroupControl5.Name = "GroupControl5"
        Me.GroupControl5.Size = New System.Drawing.Size(712, 187)
        Me.GroupControl5.TabIndex = 1
        Me.GroupControl5.Text = "IPV Details"
        '
        'LayoutControl2
        '
        Me.LayoutControl2.Controls.Add(Me.leipvflag)
        Me.LayoutControl2.Controls.Add(Me.ctxtfhkraIPVPersonname)
        Me.LayoutControl2.Controls.Add(Me.ctxtfhkraIPVDesignation)
        Me.LayoutControl2.Controls.Add(Me.ctxtfhkraIPVOrgname)
        Me.LayoutControl2.Controls.Add(Me.ddpfhkraipvdate)
        Me.LayoutControl2.Controls.Add(Me.leCorrAddressType)
        Me.LayoutControl2.Controls.Add(Me.lePermanentAddressType)
        Me.LayoutControl2.Controls.Add(Me.ddpkycDeclarationDate)
        Me.LayoutControl2.Controls.Add(Me.ctxtDeclarationplace)
        Me.LayoutControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl2.Location = New System.Drawing.Point(2, 23)
        Me.LayoutControl2.Name = "LayoutControl2"
        Me.LayoutControl2.Root = Me.LayoutControlGroup2
        Me.LayoutControl2.Size = New System.Drawing.Size(708, 162)
        Me.LayoutControl2.TabIndex = 0
        Me.LayoutControl2.Text = "LayoutControl2"
        '
        'leipvflag
        '
        Me.leipvflag.Location = New System.Drawing.Point(175, 12)
        Me.leipvflag.Name = "leipvflag"
        Me.leipvflag.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leipvflag.Properties.NullText = ""
        Me.leipvflag.Size = New System.Drawing.Size(176, 20)
        Me.leipvflag.StyleController = Me.LayoutControl2
        Me.leipvflag.TabIndex = 4
        '
        'ctxtfhkraIPVPersonname
        '
        Me.ctxtfhkraIPVPersonname.Location = New System.Drawing.Point(175, 36)
        Me.ctxtfhkraIPVPersonname.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtfhkraIPVPersonname.Name = "ctxtfhkraIPVPersonname"
        Me.ctxtfhkraIPVPersonname.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtfhkraIPVPersonname.Properties.MaxLength = 30
        Me.ctxtfhkraIPVPersonname.Properties.Tag = "T30"
        Me.ctxtfhkraIPVPersonname.Size = New System.Drawing.Size(521, 20)
        Me.ctxtfhkraIPVPersonname.StyleController = Me.LayoutControl2
        Me.ctxtfhkraIPVPersonname.TabIndex = 111111139
        Me.ctxtfhkraIPVPersonname.Tag = "fhkraIPVPersonname"
        '
        'ctxtfhkraIPVDesignation
        '
        Me.ctxtfhkraIPVDesignation.Location = New System.Drawing.Point(175, 60)
        Me.ctxtfhkraIPVDesignation.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtfhkraIPVDesignation.Name = "ctxtfhkraIPVDesignation"
        Me.ctxtfhkraIPVDesignation.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtfhkraIPVDesignation.Properties.MaxLength = 20
        Me.ctxtfhkraIPVDesignation.Properties.Tag = "T30"
        Me.ctxtfhkraIPVDesignation.Size = New System.Drawing.Size(176, 20)
        Me.ctxtfhkraIPVDesignation.StyleController = Me.LayoutControl2
        Me.ctxtfhkraIPVDesignation.TabIndex = 111111140
        Me.ctxtfhkraIPVDesignation.Tag = "fhkraIPVDesignation"
        '
        'ctxtfhkraIPVOrgname
        '
        Me.ctxtfhkraIPVOrgname.Location = New System.Drawing.Point(518, 60)
        Me.ctxtfhkraIPVOrgname.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtfhkraIPVOrgname.Name = "ctxtfhkraIPVOrgname"
        Me.ctxtfhkraIPVOrgname.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtfhkraIPVOrgname.Properties.MaxLength = 70
        Me.ctxtfhkraIPVOrgname.Properties.Tag = "T30"
        Me.ctxtfhkraIPVOrgname.Size = New System.Drawing.Size(178, 20)
        Me.ctxtfhkraIPVOrgname.StyleController = Me.LayoutControl2
        Me.ctxtfhkraIPVOrgname.TabIndex = 111111141
        Me.ctxtfhkraIPVOrgname.Tag = "fhkraIPVOrgname"
        '
        'ddpfhkraipvdate
        '
        Me.ddpfhkraipvdate.EditValue = ""
        Me.ddpfhkraipvdate.Location = New System.Drawing.Point(518, 12)
        Me.ddpfhkraipvdate.Margin = New System.Windows.Forms.Padding(2)
        Me.ddpfhkraipvdate.Name = "ddpfhkraipvdate"
        Me.ddpfhkraipvdate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpfhkraipvdate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpfhkraipvdate.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.ddpfhkraipvdate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpfhkraipvdate.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.ddpfhkraipvdate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpfhkraipvdate.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.ddpfhkraipvdate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpfhkraipvdate.Properties.MinValue = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.ddpfhkraipvdate.Size = New System.Drawing.Size(178, 20)
        Me.ddpfhkraipvdate.StyleController = Me.LayoutControl2
        Me.ddpfhkraipvdate.TabIndex = 9508
        Me.ddpfhkraipvdate.Tag = "fhkraIPVDate"
        '
        'leCorrAddressType
        '
        Me.leCorrAddressType.Location = New System.Drawing.Point(175, 84)
        Me.leCorrAddressType.Margin = New System.Windows.Forms.Padding(2)
        Me.leCorrAddressType.Name = "leCorrAddressType"
        Me.leCorrAddressType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leCorrAddressType.Properties.NullText = ""
        Me.leCorrAddressType.Size = New System.Drawing.Size(176, 20)
        Me.leCorrAddressType.StyleController = Me.LayoutControl2
        Me.leCorrAddressType.TabIndex = 111111257
        Me.leCorrAddressType.Tag = "CorrAddressType"
        '
        'lePermanentAddressType
        '
        Me.lePermanentAddressType.Location = New System.Drawing.Point(518, 84)
        Me.lePermanentAddressType.Margin = New System.Windows.Forms.Padding(2)
        Me.lePermanentAddressType.Name = "lePermanentAddressType"
        Me.lePermanentAddressType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lePermanentAddressType.Properties.NullText = ""
        Me.lePermanentAddressType.Size = New System.Drawing.Size(178, 20)
        Me.lePermanentAddressType.StyleController = Me.LayoutControl2
        Me.lePermanentAddressType.TabIndex = 111111257
        Me.lePermanentAddressType.Tag = "PermanentAddressType"
        '
        'ddpkycDeclarationDate
        '
        Me.ddpkycDeclarationDate.EditValue = ""
        Me.ddpkycDeclarationDate.Location = New System.Drawing.Point(175, 108)
        Me.ddpkycDeclarationDate.Margin = New System.Windows.Forms.Padding(2)
        Me.ddpkycDeclarationDate.Name = "ddpkycDeclarationDate"
        Me.ddpkycDeclarationDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpkycDeclarationDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpkycDeclarationDate.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.ddpkycDeclarationDate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpkycDeclarationDate.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.ddpkycDeclarationDate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpkycDeclarationDate.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.ddpkycDeclarationDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpkycDeclarationDate.Properties.MinValue = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.ddpkycDeclarationDate.Size = New System.Drawing.Size(176, 20)
        Me.ddpkycDeclarationDate.StyleController = Me.LayoutControl2
        Me.ddpkycDeclarationDate.TabIndex = 111111334
        Me.ddpkycDeclarationDate.Tag = "fhkraKYCDeclarationDate"
        '
        'ctxtDeclarationplace
        '
        Me.ctxtDeclarationplace.Location = New System.Drawing.Point(518, 108)
        Me.ctxtDeclarationplace.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtDeclarationplace.Name = "ctxtDeclarationplace"
        Me.ctxtDeclarationplace.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtDeclarationplace.Properties.MaxLength = 50
        Me.ctxtDeclarationplace.Properties.Tag = "T20N"
        Me.ctxtDeclarationplace.Size = New System.Drawing.Size(178, 20)
        Me.ctxtDeclarationplace.StyleController = Me.LayoutControl2
        Me.ctxtDeclarationplace.TabIndex = 111111333
        Me.ctxtDeclarationplace.Tag = "fhkraKYCDeclarationPlace"
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.LayoutControlGroup2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup2.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem6, Me.LayoutControlItem233, Me.LayoutControlItem234, Me.lblfhkraipvdate, Me.LayoutControlItem235, Me.LayoutControlItem740, Me.LayoutControlItem734, Me.LayoutControlItem733, Me.LayoutControlItem739})
        Me.LayoutControlGroup2.Name = "Root"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(708, 162)
        Me.LayoutControlGroup2.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.leipvflag
        Me.LayoutControlItem6.CustomizationFormText = "IPV status"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(343, 24)
        Me.LayoutControlItem6.Text = "IPV Details"
        Me.LayoutControlItem6.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(150, 20)
        Me.LayoutControlItem6.TextToControlDistance = 5
        '
        'LayoutControlItem233
        '
        Me.LayoutControlItem233.Control = Me.ctxtfhkraIPVPersonname
        Me.LayoutControlItem233.CustomizationFormText = "IPV PersonName"
        Me.LayoutControlItem233.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem233.Name = "LayoutControlItem233"
        Me.LayoutControlItem233.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem233.Size = New System.Drawing.Size(688, 24)
        Me.LayoutControlItem233.Text = "IPV Person Name"
        Me.LayoutControlItem233.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem233.TextSize = New System.Drawing.Size(150, 20)
        Me.LayoutControlItem233.TextToControlDistance = 5
        '
        'LayoutControlItem234
        '
        Me.LayoutControlItem234.Control = Me.ctxtfhkraIPVDesignation
        Me.LayoutControlItem234.CustomizationFormText = "IPV Designation"
        Me.LayoutControlItem234.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem234.Name = "LayoutControlItem234"
        Me.LayoutControlItem234.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem234.Size = New System.Drawing.Size(343, 24)
        Me.LayoutControlItem234.Text = "IPV Designation"
        Me.LayoutControlItem234.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem234.TextSize = New System.Drawing.Size(150, 20)
        Me.LayoutControlItem234.TextToControlDistance = 5
        '
        'lblfhkraipvdate
        '
        Me.lblfhkraipvdate.Control = Me.ddpfhkraipvdate
        Me.lblfhkraipvdate.CustomizationFormText = "IPV Date"
        Me.lblfhkraipvdate.Location = New System.Drawing.Point(343, 0)
        Me.lblfhkraipvdate.Name = "lblfhkraipvdate"
        Me.lblfhkraipvdate.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblfhkraipvdate.Size = New System.Drawing.Size(345, 24)
        Me.lblfhkraipvdate.Text = "IPV Date"
        Me.lblfhkraipvdate.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblfhkraipvdate.TextSize = New System.Drawing.Size(150, 20)
        Me.lblfhkraipvdate.TextToControlDistance = 5
        '
        'LayoutControlItem235
        '
        Me.LayoutControlItem235.Control = Me.ctxtfhkraIPVOrgname
        Me.LayoutControlItem235.CustomizationFormText = "IPV Org name"
        Me.LayoutControlItem235.Location = New System.Drawing.Point(343, 48)
        Me.LayoutControlItem235.Name = "LayoutControlItem235"
        Me.LayoutControlItem235.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem235.Size = New System.Drawing.Size(345, 24)
        Me.LayoutControlItem235.Text = "IPV Org name"
        Me.LayoutControlItem235.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem235.TextSize = New System.Drawing.Size(150, 20)
        Me.LayoutControlItem235.TextToControlDistance = 5
        '
        'LayoutControlItem740
        '
        Me.LayoutControlItem740.Control = Me.ddpkycDeclarationDate
        Me.LayoutControlItem740.CustomizationFormText = "KYC Declaration Date"
        Me.LayoutControlItem740.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem740.Name = "LayoutControlItem740"
        Me.LayoutControlItem740.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem740.Size = New System.Drawing.Size(343, 46)
        Me.LayoutControlItem740.Text = "KYC Declaration Date"
        Me.LayoutControlItem740.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem740.TextSize = New System.Drawing.Size(150, 20)
        Me.LayoutControlItem740.TextToControlDistance = 5
        '
        'LayoutControlItem734
        '
        Me.LayoutControlItem734.Control = Me.leCorrAddressType
        Me.LayoutControlItem734.CustomizationFormText = "CorrAddressType"
        Me.LayoutControlItem734.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem734.Name = "LayoutControlItem734"
        Me.LayoutControlItem734.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem734.Size = New System.Drawing.Size(343, 24)
        Me.LayoutControlItem734.Text = "Corre.Add. Type"
        Me.LayoutControlItem734.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem734.TextSize = New System.Drawing.Size(150, 20)
        Me.LayoutControlItem734.TextToControlDistance = 5
        '
        'LayoutControlItem733
        '
        Me.LayoutControlItem733.Control = Me.lePermanentAddressType
        Me.LayoutControlItem733.CustomizationFormText = "PermanentAddressType"
        Me.LayoutControlItem733.Location = New System.Drawing.Point(343, 72)
        Me.LayoutControlItem733.Name = "LayoutControlItem733"
        Me.LayoutControlItem733.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem733.Size = New System.Drawing.Size(345, 24)
        Me.LayoutControlItem733.Text = "Perma.Add. Type"
        Me.LayoutControlItem733.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem733.TextSize = New System.Drawing.Size(150, 20)
        Me.LayoutControlItem733.TextToControlDistance = 5
        '
        'LayoutControlItem739
        '
        Me.LayoutControlItem739.Control = Me.ctxtDeclarationplace
        Me.LayoutControlItem739.CustomizationFormText = "LayoutControlItem739"
        Me.LayoutControlItem739.Location = New System.Drawing.Point(343, 96)
        Me.LayoutControlItem739.Name = "LayoutControlItem739"
        Me.LayoutControlItem739.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem739.Size = New System.Drawing.Size(345, 46)
        Me.LayoutControlItem739.Text = "Decleration Place"
        Me.LayoutControlItem739.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem739.TextSize = New System.Drawing.Size(150, 20)
        Me.LayoutControlItem739.TextToControlDistance = 5
        '
        'ctxtAnnualIncome
        '
        Me.ctxtAnnualIncome.Location = New System.Drawing.Point(-68, -39)
        Me.ctxtAnnualIncome.Name = "ctxtAnnualIncome"
        Me.ctxtAnnualIncome.Size = New System.Drawing.Size(504, 20)
        Me.ctxtAnnualIncome.TabIndex = 5
        '
        'GroupControl3
        '
        Me.GroupControl3.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl3.AppearanceCaption.Options.UseFont = True
        Me.GroupControl3.Controls.Add(Me.LayoutControlincome)
        Me.GroupControl3.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl3.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(712, 98)
        Me.GroupControl3.TabIndex = 0
        Me.GroupControl3.Text = "Income Detail"
        '
        'LayoutControlincome
        '
        Me.LayoutControlincome.Controls.Add(Me.ctxtNetworthAmount)
        Me.LayoutControlincome.Controls.Add(Me.ddpNetworthDate)
        Me.LayoutControlincome.Controls.Add(Me.leAnnualIncome)
        Me.LayoutControlincome.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControlincome.Location = New System.Drawing.Point(2, 23)
        Me.LayoutControlincome.Name = "LayoutControlincome"
        Me.LayoutControlincome.Root = Me.Root
        Me.LayoutControlincome.Size = New System.Drawing.Size(708, 73)
        Me.LayoutControlincome.TabIndex = 0
        Me.LayoutControlincome.Text = "LayoutControl2"
        '
        'ctxtNetworthAmount
        '
        Me.ctxtNetworthAmount.Location = New System.Drawing.Point(175, 36)
        Me.ctxtNetworthAmount.Name = "ctxtNetworthAmount"
        Me.ctxtNetworthAmount.Size = New System.Drawing.Size(176, 20)
        Me.ctxtNetworthAmount.StyleController = Me.LayoutControlincome
        Me.ctxtNetworthAmount.TabIndex = 11
        '
        'ddpNetworthDate
        '
        Me.ddpNetworthDate.EditValue = Nothing
        Me.ddpNetworthDate.Location = New System.Drawing.Point(518, 36)
        Me.ddpNetworthDate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddpNetworthDate.Name = "ddpNetworthDate"
        Me.ddpNetworthDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpNetworthDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpNetworthDate.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.ddpNetworthDate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpNetworthDate.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.ddpNetworthDate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpNetworthDate.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.ddpNetworthDate.Size = New System.Drawing.Size(178, 20)
        Me.ddpNetworthDate.StyleController = Me.LayoutControlincome
        Me.ddpNetworthDate.TabIndex = 12
        '
        'leAnnualIncome
        '
        Me.leAnnualIncome.Location = New System.Drawing.Point(175, 12)
        Me.leAnnualIncome.Name = "leAnnualIncome"
        Me.leAnnualIncome.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leAnnualIncome.Properties.NullText = ""
        Me.leAnnualIncome.Size = New System.Drawing.Size(521, 20)
        Me.leAnnualIncome.StyleController = Me.LayoutControlincome
        Me.leAnnualIncome.TabIndex = 4
        '
        'Root
        '
        Me.Root.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Root.AppearanceItemCaption.Options.UseFont = True
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem17, Me.LayoutControlItem12, Me.LayoutControlItem1})
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(708, 73)
        Me.Root.TextVisible = False
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.ctxtNetworthAmount
        Me.LayoutControlItem17.CustomizationFormText = "Net worth Amount"
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem17.Size = New System.Drawing.Size(343, 29)
        Me.LayoutControlItem17.Text = "Net worth Amount"
        Me.LayoutControlItem17.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(150, 20)
        Me.LayoutControlItem17.TextToControlDistance = 5
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.ddpNetworthDate
        Me.LayoutControlItem12.CustomizationFormText = "Net worth Date"
        Me.LayoutControlItem12.Location = New System.Drawing.Point(343, 24)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem12.Size = New System.Drawing.Size(345, 29)
        Me.LayoutControlItem12.Text = "Networth Date"
        Me.LayoutControlItem12.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(150, 20)
        Me.LayoutControlItem12.TextToControlDistance = 5
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.leAnnualIncome
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(688, 24)
        Me.LayoutControlItem1.Text = "Annual Income"
        Me.LayoutControlItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(150, 20)
        Me.LayoutControlItem1.TextToControlDistance = 5
        '
        'StyleController1
        '
        Me.StyleController1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController1.Appearance.Options.UseFont = True
        Me.StyleController1.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceDisabled.Options.UseFont = True
        Me.StyleController1.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceDropDown.Options.UseFont = True
        Me.StyleController1.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController1.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceFocused.Options.UseFont = True
        Me.StyleController1.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.StyleController1.AppearanceReadOnly.Options.UseFont = True
        '
        'usrAcEkycBankandIncome
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupControl1)
        Me.Name = "usrAcEkycBankandIncome"
        Me.Size = New System.Drawing.Size(716, 489)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.GrConMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrVwMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl5.ResumeLayout(False)
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl2.ResumeLayout(False)
        CType(Me.leipvflag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtfhkraIPVPersonname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtfhkraIPVDesignation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtfhkraIPVOrgname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpfhkraipvdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpfhkraipvdate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leCorrAddressType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lePermanentAddressType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpkycDeclarationDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpkycDeclarationDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtDeclarationplace.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem233, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem234, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblfhkraipvdate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem235, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem740, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem734, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem733, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem739, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAnnualIncome.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        CType(Me.LayoutControlincome, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControlincome.ResumeLayout(False)
        CType(Me.ctxtNetworthAmount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpNetworthDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpNetworthDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leAnnualIncome.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents SplitContainerControl1 As DevExpress.XtraEditors.SplitContainerControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GrConMain As DevExpress.XtraGrid.GridControl
    Friend WithEvents GrVwMain As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents StyleController1 As DevExpress.XtraEditors.StyleController
    Friend WithEvents GroupControl3 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LayoutControlincome As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents Root As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ctxtAnnualIncome As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtNetworthAmount As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ddpNetworthDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LayoutControlItem17 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem12 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GroupControl5 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LayoutControl2 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents leipvflag As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents ctxtfhkraIPVPersonname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtfhkraIPVDesignation As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtfhkraIPVOrgname As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ddpfhkraipvdate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LayoutControlItem233 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem234 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem235 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblfhkraipvdate As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leCorrAddressType As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lePermanentAddressType As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ddpkycDeclarationDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ctxtDeclarationplace As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LayoutControlItem740 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem734 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem733 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem739 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents leAnnualIncome As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
End Class
