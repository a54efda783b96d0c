Partial Class FrmBravaNixsMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        '
        'LabelControl19
        '
        Me.LabelControl19.Padding = New System.Windows.Forms.Padding(4, 2, 0, 0)
        Me.LabelControl19.Size = New System.Drawing.Size(121, 16)
        Me.LabelControl19.StyleController = Me.LayoutControl1
        Me.LabelControl19.TabIndex = 47
        Me.LabelControl19.Text = "  Price"
        '
        'LabelControl14
        '
        Me.LabelControl14.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl14.Appearance.Options.UseFont = True
        Me.LabelControl14.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl14.Location = New System.Drawing.Point(547, 272)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl14.Size = New System.Drawing.Size(89, 16)
        Me.LabelControl14.StyleController = Me.LayoutControl1
        Me.LabelControl14.TabIndex = 42
        Me.LabelControl14.Text = "  REUTERS"
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl13.Appearance.Options.UseFont = True
        Me.LabelControl13.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl13.Location = New System.Drawing.Point(547, 248)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl13.Size = New System.Drawing.Size(89, 16)
        Me.LabelControl13.StyleController = Me.LayoutControl1
        Me.LabelControl13.TabIndex = 41
        Me.LabelControl13.Text = "  SEEDOL"
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Appearance.Options.UseFont = True
        Me.LabelControl12.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl12.Location = New System.Drawing.Point(547, 224)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl12.Size = New System.Drawing.Size(89, 16)
        Me.LabelControl12.StyleController = Me.LayoutControl1
        Me.LabelControl12.TabIndex = 40
        Me.LabelControl12.Text = "  CUSIP"
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Appearance.Options.UseFont = True
        Me.LabelControl11.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl11.Location = New System.Drawing.Point(547, 200)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl11.Size = New System.Drawing.Size(89, 16)
        Me.LabelControl11.StyleController = Me.LayoutControl1
        Me.LabelControl11.TabIndex = 39
        Me.LabelControl11.Text = "  BLOOMBERG"
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl8.Location = New System.Drawing.Point(14, 248)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl8.Size = New System.Drawing.Size(113, 16)
        Me.LabelControl8.StyleController = Me.LayoutControl1
        Me.LabelControl8.TabIndex = 36
        Me.LabelControl8.Text = " Contract Period"
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl7.Location = New System.Drawing.Point(14, 224)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl7.Size = New System.Drawing.Size(113, 16)
        Me.LabelControl7.StyleController = Me.LayoutControl1
        Me.LabelControl7.TabIndex = 35
        Me.LabelControl7.Text = " Unit of Trading"
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl6.Location = New System.Drawing.Point(14, 200)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl6.Size = New System.Drawing.Size(113, 16)
        Me.LabelControl6.StyleController = Me.LayoutControl1
        Me.LabelControl6.TabIndex = 34
        Me.LabelControl6.Text = " Unit of Measurement"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl5.Location = New System.Drawing.Point(14, 176)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl5.Size = New System.Drawing.Size(113, 16)
        Me.LabelControl5.StyleController = Me.LayoutControl1
        Me.LabelControl5.TabIndex = 33
        Me.LabelControl5.Text = " Base unit"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl4.Location = New System.Drawing.Point(14, 152)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl4.Size = New System.Drawing.Size(113, 16)
        Me.LabelControl4.StyleController = Me.LayoutControl1
        Me.LabelControl4.TabIndex = 32
        Me.LabelControl4.Text = " Instrument Type"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl2.Location = New System.Drawing.Point(14, 104)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl2.Size = New System.Drawing.Size(113, 16)
        Me.LabelControl2.StyleController = Me.LayoutControl1
        Me.LabelControl2.TabIndex = 30
        Me.LabelControl2.Text = " Search Code"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl1.Location = New System.Drawing.Point(14, 80)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl1.Size = New System.Drawing.Size(113, 16)
        Me.LabelControl1.StyleController = Me.LayoutControl1
        Me.LabelControl1.TabIndex = 29
        Me.LabelControl1.Text = " F and O Underlying"
        '
        'grConFirmNumber
        '
        Me.grConFirmNumber.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConFirmNumber.Location = New System.Drawing.Point(538, 23)
        Me.grConFirmNumber.MainView = Me.GrVwFirmNumber
        Me.grConFirmNumber.MenuManager = Me.LDBarManager
        Me.grConFirmNumber.Name = "grConFirmNumber"
        Me.grConFirmNumber.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1})
        Me.grConFirmNumber.Size = New System.Drawing.Size(100, 140)
        Me.grConFirmNumber.TabIndex = 28
        Me.grConFirmNumber.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GrVwFirmNumber})
        '
        'GrVwFirmNumber
        '
        Me.GrVwFirmNumber.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn5, Me.GridColumn6})
        Me.GrVwFirmNumber.GridControl = Me.grConFirmNumber
        Me.GrVwFirmNumber.GroupRowHeight = 20
        Me.GrVwFirmNumber.Name = "GrVwFirmNumber"
        Me.GrVwFirmNumber.OptionsView.ShowAutoFilterRow = True
        Me.GrVwFirmNumber.OptionsView.ShowGroupPanel = False
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Select"
        Me.GridColumn5.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.GridColumn5.FieldName = "Select"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 0
        Me.GridColumn5.Width = 40
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Caption = "Check"
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'GridColumn6
        '
        Me.GridColumn6.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn6.AppearanceCell.Options.UseFont = True
        Me.GridColumn6.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn6.AppearanceHeader.Options.UseFont = True
        Me.GridColumn6.Caption = "Firm"
        Me.GridColumn6.FieldName = "Firm"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 1
        Me.GridColumn6.Width = 144
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.LabelControl3.Location = New System.Drawing.Point(14, 128)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl3.Size = New System.Drawing.Size(113, 16)
        Me.LabelControl3.StyleController = Me.LayoutControl1
        Me.LabelControl3.TabIndex = 31
        Me.LabelControl3.Text = " Contract Multiplier"
        '
        'cTxtDPrice
        '
        Me.cTxtDPrice.Location = New System.Drawing.Point(595, 354)
        Me.cTxtDPrice.MenuManager = Me.LDBarManager
        Me.cTxtDPrice.Name = "cTxtDPrice"
        Me.cTxtDPrice.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtDPrice.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDPrice.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtDPrice.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtDPrice.Properties.Appearance.Options.UseFont = True
        Me.cTxtDPrice.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtDPrice.Properties.Appearance.Options.UseTextOptions = True
        Me.cTxtDPrice.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.cTxtDPrice.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDPrice.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDPrice.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtDPrice.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtDPrice.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtDPrice.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDPrice.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtDPrice.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtDPrice.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtDPrice.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtDPrice.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDPrice.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDPrice.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtDPrice.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtDPrice.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtDPrice.Properties.DisplayFormat.FormatString = "0.0000"
        Me.cTxtDPrice.Properties.EditFormat.FormatString = "0.0000"
        Me.cTxtDPrice.Properties.Mask.EditMask = "f4"
        Me.cTxtDPrice.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.cTxtDPrice.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.cTxtDPrice.Properties.MaxLength = 12
        Me.cTxtDPrice.Size = New System.Drawing.Size(247, 20)
        Me.cTxtDPrice.StyleController = Me.LayoutControl1
        Me.cTxtDPrice.TabIndex = 14
        '
        'cTxtDenom
        '
        Me.cTxtDenom.Location = New System.Drawing.Point(188, 354)
        Me.cTxtDenom.MenuManager = Me.LDBarManager
        Me.cTxtDenom.Name = "cTxtDenom"
        Me.cTxtDenom.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtDenom.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDenom.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtDenom.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtDenom.Properties.Appearance.Options.UseFont = True
        Me.cTxtDenom.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtDenom.Properties.Appearance.Options.UseTextOptions = True
        Me.cTxtDenom.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.cTxtDenom.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDenom.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDenom.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtDenom.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtDenom.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtDenom.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDenom.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtDenom.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtDenom.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtDenom.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtDenom.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtDenom.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtDenom.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtDenom.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtDenom.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtDenom.Properties.DisplayFormat.FormatString = "0.0000"
        Me.cTxtDenom.Properties.EditFormat.FormatString = "0.0000"
        Me.cTxtDenom.Properties.Mask.EditMask = "f4"
        Me.cTxtDenom.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.cTxtDenom.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.cTxtDenom.Properties.MaxLength = 12
        Me.cTxtDenom.Size = New System.Drawing.Size(164, 20)
        Me.cTxtDenom.StyleController = Me.LayoutControl1
        Me.cTxtDenom.TabIndex = 13
        '
        'SpContractPeriod
        '
        Me.SpContractPeriod.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.SpContractPeriod.Location = New System.Drawing.Point(131, 248)
        Me.SpContractPeriod.MenuManager = Me.LDBarManager
        Me.SpContractPeriod.Name = "SpContractPeriod"
        Me.SpContractPeriod.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.SpContractPeriod.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpContractPeriod.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.SpContractPeriod.Properties.Appearance.Options.UseBackColor = True
        Me.SpContractPeriod.Properties.Appearance.Options.UseFont = True
        Me.SpContractPeriod.Properties.Appearance.Options.UseForeColor = True
        Me.SpContractPeriod.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpContractPeriod.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.SpContractPeriod.Properties.AppearanceDisabled.Options.UseFont = True
        Me.SpContractPeriod.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.SpContractPeriod.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.SpContractPeriod.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpContractPeriod.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.SpContractPeriod.Properties.AppearanceFocused.Options.UseFont = True
        Me.SpContractPeriod.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SpContractPeriod.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.SpContractPeriod.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.SpContractPeriod.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.SpContractPeriod.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.SpContractPeriod.Properties.MaxValue = New Decimal(New Integer() {99, 0, 0, 0})
        Me.SpContractPeriod.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.SpContractPeriod.Size = New System.Drawing.Size(57, 20)
        Me.SpContractPeriod.StyleController = Me.LayoutControl1
        Me.SpContractPeriod.TabIndex = 9
        '
        'cTxtBaseUnit
        '
        Me.cTxtBaseUnit.EditValue = "1"
        Me.cTxtBaseUnit.Location = New System.Drawing.Point(131, 176)
        Me.cTxtBaseUnit.MenuManager = Me.LDBarManager
        Me.cTxtBaseUnit.Name = "cTxtBaseUnit"
        Me.cTxtBaseUnit.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtBaseUnit.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtBaseUnit.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtBaseUnit.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtBaseUnit.Properties.Appearance.Options.UseFont = True
        Me.cTxtBaseUnit.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtBaseUnit.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtBaseUnit.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtBaseUnit.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtBaseUnit.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtBaseUnit.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtBaseUnit.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtBaseUnit.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtBaseUnit.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtBaseUnit.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtBaseUnit.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtBaseUnit.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtBaseUnit.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtBaseUnit.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtBaseUnit.Properties.MaxLength = 4
        Me.cTxtBaseUnit.Properties.Tag = "!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.cTxtBaseUnit.Size = New System.Drawing.Size(118, 20)
        Me.cTxtBaseUnit.StyleController = Me.LayoutControl1
        Me.cTxtBaseUnit.TabIndex = 5
        '
        'cTxtContractMul
        '
        Me.cTxtContractMul.Location = New System.Drawing.Point(131, 128)
        Me.cTxtContractMul.MenuManager = Me.LDBarManager
        Me.cTxtContractMul.Name = "cTxtContractMul"
        Me.cTxtContractMul.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtContractMul.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtContractMul.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtContractMul.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtContractMul.Properties.Appearance.Options.UseFont = True
        Me.cTxtContractMul.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtContractMul.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtContractMul.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtContractMul.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtContractMul.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtContractMul.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtContractMul.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtContractMul.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtContractMul.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtContractMul.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtContractMul.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtContractMul.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtContractMul.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtContractMul.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtContractMul.Properties.MaxLength = 5
        Me.cTxtContractMul.Properties.Tag = "!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.cTxtContractMul.Size = New System.Drawing.Size(388, 20)
        Me.cTxtContractMul.StyleController = Me.LayoutControl1
        Me.cTxtContractMul.TabIndex = 3
        '
        'cTxtSearchCode
        '
        Me.cTxtSearchCode.Location = New System.Drawing.Point(131, 104)
        Me.cTxtSearchCode.MenuManager = Me.LDBarManager
        Me.cTxtSearchCode.Name = "cTxtSearchCode"
        Me.cTxtSearchCode.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtSearchCode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtSearchCode.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtSearchCode.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtSearchCode.Properties.Appearance.Options.UseFont = True
        Me.cTxtSearchCode.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtSearchCode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtSearchCode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtSearchCode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtSearchCode.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtSearchCode.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtSearchCode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtSearchCode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtSearchCode.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtSearchCode.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtSearchCode.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtSearchCode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtSearchCode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtSearchCode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtSearchCode.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtSearchCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtSearchCode.Properties.MaxLength = 10
        Me.cTxtSearchCode.Size = New System.Drawing.Size(388, 20)
        Me.cTxtSearchCode.StyleController = Me.LayoutControl1
        Me.cTxtSearchCode.TabIndex = 2
        '
        'cTxtFoUnderlying
        '
        Me.cTxtFoUnderlying.Location = New System.Drawing.Point(131, 80)
        Me.cTxtFoUnderlying.MenuManager = Me.LDBarManager
        Me.cTxtFoUnderlying.Name = "cTxtFoUnderlying"
        Me.cTxtFoUnderlying.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtFoUnderlying.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtFoUnderlying.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtFoUnderlying.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtFoUnderlying.Properties.Appearance.Options.UseFont = True
        Me.cTxtFoUnderlying.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtFoUnderlying.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtFoUnderlying.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtFoUnderlying.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtFoUnderlying.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtFoUnderlying.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtFoUnderlying.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtFoUnderlying.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtFoUnderlying.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtFoUnderlying.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtFoUnderlying.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtFoUnderlying.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtFoUnderlying.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtFoUnderlying.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtFoUnderlying.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtFoUnderlying.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtFoUnderlying.Properties.MaxLength = 20
        Me.cTxtFoUnderlying.Size = New System.Drawing.Size(388, 20)
        Me.cTxtFoUnderlying.StyleController = Me.LayoutControl1
        Me.cTxtFoUnderlying.TabIndex = 1
        '
        'cTxtReuters
        '
        Me.cTxtReuters.Location = New System.Drawing.Point(640, 272)
        Me.cTxtReuters.MenuManager = Me.LDBarManager
        Me.cTxtReuters.Name = "cTxtReuters"
        Me.cTxtReuters.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtReuters.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtReuters.Properties.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.cTxtReuters.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtReuters.Properties.Appearance.Options.UseFont = True
        Me.cTxtReuters.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtReuters.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtReuters.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtReuters.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtReuters.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtReuters.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtReuters.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtReuters.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtReuters.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtReuters.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtReuters.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtReuters.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtReuters.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtReuters.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtReuters.Size = New System.Drawing.Size(198, 20)
        Me.cTxtReuters.StyleController = Me.LayoutControl1
        Me.cTxtReuters.TabIndex = 21
        '
        'cTxtBloomberg
        '
        Me.cTxtBloomberg.Location = New System.Drawing.Point(640, 200)
        Me.cTxtBloomberg.MenuManager = Me.LDBarManager
        Me.cTxtBloomberg.Name = "cTxtBloomberg"
        Me.cTxtBloomberg.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtBloomberg.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtBloomberg.Properties.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.cTxtBloomberg.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtBloomberg.Properties.Appearance.Options.UseFont = True
        Me.cTxtBloomberg.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtBloomberg.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtBloomberg.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtBloomberg.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtBloomberg.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtBloomberg.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtBloomberg.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtBloomberg.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtBloomberg.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtBloomberg.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtBloomberg.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtBloomberg.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtBloomberg.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtBloomberg.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtBloomberg.Size = New System.Drawing.Size(198, 20)
        Me.cTxtBloomberg.StyleController = Me.LayoutControl1
        Me.cTxtBloomberg.TabIndex = 18
        '
        'LeInstrumentType
        '
        Me.LeInstrumentType.Location = New System.Drawing.Point(131, 152)
        Me.LeInstrumentType.MenuManager = Me.LDBarManager
        Me.LeInstrumentType.Name = "LeInstrumentType"
        Me.LeInstrumentType.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.LeInstrumentType.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeInstrumentType.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.LeInstrumentType.Properties.Appearance.Options.UseBackColor = True
        Me.LeInstrumentType.Properties.Appearance.Options.UseFont = True
        Me.LeInstrumentType.Properties.Appearance.Options.UseForeColor = True
        Me.LeInstrumentType.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LeInstrumentType.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
    End Sub

End Class
