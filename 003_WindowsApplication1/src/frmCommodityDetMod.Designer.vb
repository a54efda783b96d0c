Partial Class frmCommodityDetMod
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommodityDetMod))
        Me.grpClientdet = New DevExpress.XtraEditors.GroupControl()
        Me.cTxtLdStatus = New DevExpress.XtraEditors.TextEdit()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.CmdShowSign = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl105 = New DevExpress.XtraEditors.LabelControl()
        Me.btnTransmitInLD = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.leldcommoditycategory = New DevExpress.XtraEditors.LookUpEdit()
        Me.lelduccclientSubcategory = New DevExpress.XtraEditors.LookUpEdit()
        Me.lelduccclientcategory = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtLdCode = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl43 = New DevExpress.XtraEditors.LabelControl()
        Me.leAcType = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl31 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtClientName = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtclientcode = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar5 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.imgBankMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.grconldcommoditydet = New DevExpress.XtraGrid.GridControl()
        Me.grvwldcommoditydet = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemLookUpEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.RepositoryItemLookUpEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        CType(Me.grpClientdet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpClientdet.SuspendLayout()
        CType(Me.cTxtLdStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leldcommoditycategory.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lelduccclientSubcategory.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lelduccclientcategory.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtLdCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leAcType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtClientName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtclientcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBankMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconldcommoditydet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwldcommoditydet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemLookUpEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemLookUpEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpClientdet
        '
        Me.grpClientdet.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpClientdet.AppearanceCaption.Options.UseFont = True
        Me.grpClientdet.Controls.Add(Me.cTxtLdStatus)
        Me.grpClientdet.Controls.Add(Me.CmdShowSign)
        Me.grpClientdet.Controls.Add(Me.LabelControl105)
        Me.grpClientdet.Controls.Add(Me.btnTransmitInLD)
        Me.grpClientdet.Controls.Add(Me.LabelControl3)
        Me.grpClientdet.Controls.Add(Me.leldcommoditycategory)
        Me.grpClientdet.Controls.Add(Me.lelduccclientSubcategory)
        Me.grpClientdet.Controls.Add(Me.lelduccclientcategory)
        Me.grpClientdet.Controls.Add(Me.LabelControl2)
        Me.grpClientdet.Controls.Add(Me.LabelControl1)
        Me.grpClientdet.Controls.Add(Me.ctxtLdCode)
        Me.grpClientdet.Controls.Add(Me.LabelControl43)
        Me.grpClientdet.Controls.Add(Me.leAcType)
        Me.grpClientdet.Controls.Add(Me.LabelControl31)
        Me.grpClientdet.Controls.Add(Me.ctxtClientName)
        Me.grpClientdet.Controls.Add(Me.LabelControl10)
        Me.grpClientdet.Controls.Add(Me.ctxtclientcode)
        Me.grpClientdet.Controls.Add(Me.LabelControl9)
        Me.grpClientdet.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpClientdet.Location = New System.Drawing.Point(0, 29)
        Me.grpClientdet.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grpClientdet.Name = "grpClientdet"
        Me.grpClientdet.Size = New System.Drawing.Size(986, 166)
        Me.grpClientdet.TabIndex = 111111391
        Me.grpClientdet.Text = "Client && Account Details"
        '
        'cTxtLdStatus
        '
        Me.cTxtLdStatus.Location = New System.Drawing.Point(168, 142)
        Me.cTxtLdStatus.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtLdStatus.Name = "cTxtLdStatus"
        Me.cTxtLdStatus.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtLdStatus.Properties.Appearance.Options.UseFont = True
        Me.cTxtLdStatus.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtLdStatus.Size = New System.Drawing.Size(226, 18)
        Me.cTxtLdStatus.StyleController = Me.stccTextController
        Me.cTxtLdStatus.TabIndex = 111111404
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'CmdShowSign
        '
        Me.CmdShowSign.Location = New System.Drawing.Point(399, 127)
        Me.CmdShowSign.Margin = New System.Windows.Forms.Padding(2)
        Me.CmdShowSign.Name = "CmdShowSign"
        Me.CmdShowSign.Size = New System.Drawing.Size(163, 32)
        Me.CmdShowSign.TabIndex = 111111403
        Me.CmdShowSign.Text = "Show Attachment"
        '
        'LabelControl105
        '
        Me.LabelControl105.Location = New System.Drawing.Point(9, 144)
        Me.LabelControl105.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl105.Name = "LabelControl105"
        Me.LabelControl105.Size = New System.Drawing.Size(46, 13)
        Me.LabelControl105.TabIndex = 111111398
        Me.LabelControl105.Text = "LD Status"
        '
        'btnTransmitInLD
        '
        Me.btnTransmitInLD.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.btnTransmitInLD.Appearance.Options.UseFont = True
        Me.btnTransmitInLD.Enabled = False
        Me.btnTransmitInLD.Location = New System.Drawing.Point(399, 91)
        Me.btnTransmitInLD.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnTransmitInLD.Name = "btnTransmitInLD"
        Me.btnTransmitInLD.Size = New System.Drawing.Size(163, 32)
        Me.btnTransmitInLD.TabIndex = 5
        Me.btnTransmitInLD.Text = "Open LD in Word"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(9, 123)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(123, 14)
        Me.LabelControl3.StyleController = Me.stccLabelController
        Me.LabelControl3.TabIndex = 111111396
        Me.LabelControl3.Text = "LD Commodity Type"
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'leldcommoditycategory
        '
        Me.leldcommoditycategory.Enabled = False
        Me.leldcommoditycategory.Location = New System.Drawing.Point(168, 120)
        Me.leldcommoditycategory.Name = "leldcommoditycategory"
        Me.leldcommoditycategory.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leldcommoditycategory.Properties.NullText = ""
        Me.leldcommoditycategory.Size = New System.Drawing.Size(226, 18)
        Me.leldcommoditycategory.StyleController = Me.stccTextController
        Me.leldcommoditycategory.TabIndex = 111111395
        Me.leldcommoditycategory.Tag = "ldccommoditytypealias"
        '
        'lelduccclientSubcategory
        '
        Me.lelduccclientSubcategory.Location = New System.Drawing.Point(168, 97)
        Me.lelduccclientSubcategory.Name = "lelduccclientSubcategory"
        Me.lelduccclientSubcategory.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lelduccclientSubcategory.Properties.NullText = ""
        Me.lelduccclientSubcategory.Size = New System.Drawing.Size(226, 18)
        Me.lelduccclientSubcategory.StyleController = Me.stccTextController
        Me.lelduccclientSubcategory.TabIndex = 111111394
        Me.lelduccclientSubcategory.Tag = "CPartySubCategory"
        '
        'lelduccclientcategory
        '
        Me.lelduccclientcategory.Enabled = False
        Me.lelduccclientcategory.Location = New System.Drawing.Point(168, 74)
        Me.lelduccclientcategory.Margin = New System.Windows.Forms.Padding(2)
        Me.lelduccclientcategory.Name = "lelduccclientcategory"
        Me.lelduccclientcategory.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lelduccclientcategory.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.lelduccclientcategory.Properties.NullText = ""
        Me.lelduccclientcategory.Size = New System.Drawing.Size(226, 18)
        Me.lelduccclientcategory.StyleController = Me.stccTextController
        Me.lelduccclientcategory.TabIndex = 111111393
        Me.lelduccclientcategory.Tag = "CPartyCategory"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(9, 101)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(147, 14)
        Me.LabelControl2.StyleController = Me.stccLabelController
        Me.LabelControl2.TabIndex = 111111392
        Me.LabelControl2.Text = "Client SubCategory"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(9, 77)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(145, 14)
        Me.LabelControl1.StyleController = Me.stccLabelController
        Me.LabelControl1.TabIndex = 111111391
        Me.LabelControl1.Text = "Client Category"
        '
        'ctxtLdCode
        '
        Me.ctxtLdCode.Location = New System.Drawing.Point(329, 48)
        Me.ctxtLdCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtLdCode.Name = "ctxtLdCode"
        Me.ctxtLdCode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtLdCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtLdCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtLdCode.Size = New System.Drawing.Size(148, 18)
        Me.ctxtLdCode.StyleController = Me.stccTextController
        Me.ctxtLdCode.TabIndex = 279
        '
        'LabelControl43
        '
        Me.LabelControl43.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LabelControl43.Appearance.Options.UseFont = True
        Me.LabelControl43.Location = New System.Drawing.Point(239, 51)
        Me.LabelControl43.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl43.Name = "LabelControl43"
        Me.LabelControl43.Size = New System.Drawing.Size(51, 14)
        Me.LabelControl43.StyleController = Me.stccLabelController
        Me.LabelControl43.TabIndex = 280
        Me.LabelControl43.Text = "LC Code"
        '
        'leAcType
        '
        Me.leAcType.Location = New System.Drawing.Point(88, 25)
        Me.leAcType.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leAcType.Name = "leAcType"
        Me.leAcType.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leAcType.Properties.Appearance.Options.UseFont = True
        Me.leAcType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leAcType.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.leAcType.Properties.NullText = ""
        Me.leAcType.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.leAcType.Size = New System.Drawing.Size(141, 18)
        Me.leAcType.StyleController = Me.stccTextController
        Me.leAcType.TabIndex = 24
        '
        'LabelControl31
        '
        Me.LabelControl31.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl31.Appearance.Options.UseFont = True
        Me.LabelControl31.Location = New System.Drawing.Point(9, 28)
        Me.LabelControl31.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl31.Name = "LabelControl31"
        Me.LabelControl31.Size = New System.Drawing.Size(52, 14)
        Me.LabelControl31.StyleController = Me.stccLabelController
        Me.LabelControl31.TabIndex = 23
        Me.LabelControl31.Text = "A/c Type"
        '
        'ctxtClientName
        '
        Me.ctxtClientName.Location = New System.Drawing.Point(329, 25)
        Me.ctxtClientName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtClientName.Name = "ctxtClientName"
        Me.ctxtClientName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtClientName.Properties.Appearance.Options.UseFont = True
        Me.ctxtClientName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtClientName.Size = New System.Drawing.Size(299, 18)
        Me.ctxtClientName.StyleController = Me.stccTextController
        Me.ctxtClientName.TabIndex = 13
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LabelControl10.Appearance.Options.UseFont = True
        Me.LabelControl10.Location = New System.Drawing.Point(239, 28)
        Me.LabelControl10.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(76, 14)
        Me.LabelControl10.TabIndex = 14
        Me.LabelControl10.Text = "Client Name"
        '
        'ctxtclientcode
        '
        Me.ctxtclientcode.Location = New System.Drawing.Point(88, 48)
        Me.ctxtclientcode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtclientcode.Name = "ctxtclientcode"
        Me.ctxtclientcode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtclientcode.Properties.Appearance.Options.UseFont = True
        Me.ctxtclientcode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtclientcode.Size = New System.Drawing.Size(143, 18)
        Me.ctxtclientcode.StyleController = Me.stccTextController
        Me.ctxtclientcode.TabIndex = 11
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.Location = New System.Drawing.Point(9, 51)
        Me.LabelControl9.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(71, 14)
        Me.LabelControl9.StyleController = Me.stccLabelController
        Me.LabelControl9.TabIndex = 12
        Me.LabelControl9.Text = "Client Code"
        '
        'Bar2
        '
        Me.Bar2.BarAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar2.BarAppearance.Normal.Options.UseFont = True
        Me.Bar2.BarName = "Tools"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.HideWhenMerging = DevExpress.Utils.DefaultBoolean.[False]
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DisableClose = True
        Me.Bar2.OptionsBar.DisableCustomization = True
        Me.Bar2.OptionsBar.DrawDragBorder = False
        Me.Bar2.OptionsBar.MultiLine = True
        Me.Bar2.OptionsBar.RotateWhenVertical = False
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.Text = "Tools"
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.BarAppearance.Normal.Options.UseFont = True
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.HideWhenMerging = DevExpress.Utils.DefaultBoolean.[False]
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.MultiLine = True
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Tools"
        '
        'brMainMenu
        '
        Me.brMainMenu.AllowCustomization = False
        Me.brMainMenu.AllowQuickCustomization = False
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar5})
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Images = Me.imgBankMaster
        '
        'Bar5
        '
        Me.Bar5.BarName = "Tools"
        Me.Bar5.DockCol = 0
        Me.Bar5.DockRow = 0
        Me.Bar5.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar5.FloatLocation = New System.Drawing.Point(456, 145)
        Me.Bar5.OptionsBar.AllowQuickCustomization = False
        Me.Bar5.OptionsBar.DisableClose = True
        Me.Bar5.OptionsBar.DisableCustomization = True
        Me.Bar5.OptionsBar.DrawBorder = False
        Me.Bar5.OptionsBar.RotateWhenVertical = False
        Me.Bar5.OptionsBar.UseWholeRow = True
        Me.Bar5.Text = "Tools"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Size = New System.Drawing.Size(986, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 524)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Size = New System.Drawing.Size(986, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 495)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(986, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 495)
        '
        'imgBankMaster
        '
        Me.imgBankMaster.ImageStream = CType(resources.GetObject("imgBankMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgBankMaster.Images.SetKeyName(0, "Arrow-down-green.png")
        Me.imgBankMaster.Images.SetKeyName(1, "shield.png")
        Me.imgBankMaster.Images.SetKeyName(2, "Metroit-General-Lock-blue.png")
        Me.imgBankMaster.Images.SetKeyName(3, "wrench.png")
        Me.imgBankMaster.Images.SetKeyName(4, "details.png")
        Me.imgBankMaster.Images.SetKeyName(5, "MapView.png")
        '
        'grconldcommoditydet
        '
        Me.grconldcommoditydet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grconldcommoditydet.Location = New System.Drawing.Point(2, 20)
        Me.grconldcommoditydet.MainView = Me.grvwldcommoditydet
        Me.grconldcommoditydet.Name = "grconldcommoditydet"
        Me.grconldcommoditydet.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemLookUpEdit1, Me.RepositoryItemLookUpEdit2})
        Me.grconldcommoditydet.Size = New System.Drawing.Size(982, 307)
        Me.grconldcommoditydet.TabIndex = 111111396
        Me.grconldcommoditydet.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwldcommoditydet})
        '
        'grvwldcommoditydet
        '
        Me.grvwldcommoditydet.ColumnPanelRowHeight = 30
        Me.grvwldcommoditydet.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn3, Me.GridColumn1, Me.GridColumn4, Me.GridColumn2})
        Me.grvwldcommoditydet.GridControl = Me.grconldcommoditydet
        Me.grvwldcommoditydet.Name = "grvwldcommoditydet"
        Me.grvwldcommoditydet.OptionsView.ShowGroupPanel = False
        Me.grvwldcommoditydet.OptionsView.ShowIndicator = False
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Sno"
        Me.GridColumn3.FieldName = "SNo"
        Me.GridColumn3.Name = "GridColumn122255"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 0
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Commodity Detail"
        Me.GridColumn1.FieldName = "CommodityDetail"
        Me.GridColumn1.Name = "GridColumn122196"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 1
        Me.GridColumn1.Width = 150
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "LD Commodity Type"
        Me.GridColumn4.FieldName = "LDAmt"
        Me.GridColumn4.Name = "GridColumn130236"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 3
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Currency"
        Me.GridColumn2.FieldName = "LDAmtCur"
        Me.GridColumn2.Name = "GridColumn122209"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 2
        Me.GridColumn2.Width = 50
        '
        'RepositoryItemLookUpEdit1
        '
        Me.RepositoryItemLookUpEdit1.AutoHeight = False
        Me.RepositoryItemLookUpEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemLookUpEdit1.Name = "RepositoryItemLookUpEdit1"
        '
        'RepositoryItemLookUpEdit2
        '
        Me.RepositoryItemLookUpEdit2.AutoHeight = False
        Me.RepositoryItemLookUpEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemLookUpEdit2.Name = "RepositoryItemLookUpEdit2"
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.CaptionLocation = DevExpress.Utils.Locations.Top
        Me.GroupControl1.Controls.Add(Me.grconldcommoditydet)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl1.Location = New System.Drawing.Point(0, 195)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(986, 329)
        Me.GroupControl1.TabIndex = 111111401
        Me.GroupControl1.Text = "Commodity Details"
        '
        'frmCommodityDetMod
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(986, 524)
        Me.Controls.Add(Me.GroupControl1)
        Me.Controls.Add(Me.grpClientdet)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmCommodityDetMod"
        Me.Text = "LIMITS Final LD Amendment"
        Me.TopMost = True
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.grpClientdet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpClientdet.ResumeLayout(False)
        Me.grpClientdet.PerformLayout()
        CType(Me.cTxtLdStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leldcommoditycategory.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lelduccclientSubcategory.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lelduccclientcategory.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtLdCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leAcType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtClientName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtclientcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgBankMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconldcommoditydet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwldcommoditydet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemLookUpEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemLookUpEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
