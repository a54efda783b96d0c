Partial Class FrmBravaNixsMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'ChkCmbFirmName
        '
        Me.ChkCmbFirmName.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.ChkCmbFirmName.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkCmbFirmName.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.ChkCmbFirmName.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.ChkCmbFirmName.Properties.AppearanceFocused.Options.UseFont = True
        Me.ChkCmbFirmName.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.ChkCmbFirmName.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.ChkCmbFirmName.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkCmbFirmName.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.ChkCmbFirmName.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.ChkCmbFirmName.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.ChkCmbFirmName.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.ChkCmbFirmName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ChkCmbFirmName.Size = New System.Drawing.Size(388, 20)
        Me.ChkCmbFirmName.StyleController = Me.LayoutControl1
        Me.ChkCmbFirmName.TabIndex = 76
        '
        'GrConExcelDerivatives
        '
        Me.GrConExcelDerivatives.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.GrConExcelDerivatives.Location = New System.Drawing.Point(747, 23)
        Me.GrConExcelDerivatives.MainView = Me.GrVwExcelDerivatives
        Me.GrConExcelDerivatives.MenuManager = Me.LDBarManager
        Me.GrConExcelDerivatives.Name = "GrConExcelDerivatives"
        Me.GrConExcelDerivatives.Size = New System.Drawing.Size(100, 140)
        Me.GrConExcelDerivatives.TabIndex = 74
        Me.GrConExcelDerivatives.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GrVwExcelDerivatives})
        Me.GrConExcelDerivatives.Visible = False
        '
        'GrVwExcelDerivatives
        '
        Me.GrVwExcelDerivatives.GridControl = Me.GrConExcelDerivatives
        Me.GrVwExcelDerivatives.Name = "GrVwExcelDerivatives"
        '
        'ChkCommodityT2T
        '
        Me.ChkCommodityT2T.Location = New System.Drawing.Point(800, 378)
        Me.ChkCommodityT2T.MenuManager = Me.LDBarManager
        Me.ChkCommodityT2T.Name = "ChkCommodityT2T"
        Me.ChkCommodityT2T.Properties.Caption = ""
        Me.ChkCommodityT2T.Size = New System.Drawing.Size(42, 19)
        Me.ChkCommodityT2T.StyleController = Me.LayoutControl1
        Me.ChkCommodityT2T.TabIndex = 17
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Appearance.Options.UseFont = True
        Me.LabelControl10.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl10.Location = New System.Drawing.Point(681, 378)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl10.Size = New System.Drawing.Size(115, 16)
        Me.LabelControl10.StyleController = Me.LayoutControl1
        Me.LabelControl10.TabIndex = 71
        Me.LabelControl10.Text = " T2T Scrip"
        '
        'cTxtTradeableLot
        '
        Me.cTxtTradeableLot.Location = New System.Drawing.Point(340, 176)
        Me.cTxtTradeableLot.MenuManager = Me.LDBarManager
        Me.cTxtTradeableLot.Name = "cTxtTradeableLot"
        Me.cTxtTradeableLot.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTradeableLot.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtTradeableLot.Properties.Appearance.Options.UseFont = True
        Me.cTxtTradeableLot.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtTradeableLot.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtTradeableLot.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTradeableLot.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTradeableLot.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtTradeableLot.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtTradeableLot.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtTradeableLot.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtTradeableLot.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTradeableLot.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtTradeableLot.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtTradeableLot.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtTradeableLot.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtTradeableLot.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtTradeableLot.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtTradeableLot.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtTradeableLot.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtTradeableLot.Properties.MaxLength = 10
        Me.cTxtTradeableLot.Properties.Tag = "!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.cTxtTradeableLot.Size = New System.Drawing.Size(179, 20)
        Me.cTxtTradeableLot.StyleController = Me.LayoutControl1
        Me.cTxtTradeableLot.TabIndex = 6
        '
        'cTxtNumPrice
        '
        Me.cTxtNumPrice.Location = New System.Drawing.Point(595, 330)
        Me.cTxtNumPrice.MenuManager = Me.LDBarManager
        Me.cTxtNumPrice.Name = "cTxtNumPrice"
        Me.cTxtNumPrice.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtNumPrice.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtNumPrice.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtNumPrice.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtNumPrice.Properties.Appearance.Options.UseFont = True
        Me.cTxtNumPrice.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtNumPrice.Properties.Appearance.Options.UseTextOptions = True
        Me.cTxtNumPrice.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.cTxtNumPrice.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtNumPrice.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtNumPrice.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtNumPrice.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtNumPrice.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtNumPrice.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtNumPrice.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtNumPrice.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtNumPrice.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtNumPrice.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtNumPrice.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtNumPrice.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtNumPrice.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtNumPrice.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtNumPrice.Properties.DisplayFormat.FormatString = "0.0000"
        Me.cTxtNumPrice.Properties.EditFormat.FormatString = "0.0000"
        Me.cTxtNumPrice.Properties.Mask.EditMask = "f4"
        Me.cTxtNumPrice.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.cTxtNumPrice.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.cTxtNumPrice.Properties.MaxLength = 12
        Me.cTxtNumPrice.Size = New System.Drawing.Size(247, 20)
        Me.cTxtNumPrice.StyleController = Me.LayoutControl1
        Me.cTxtNumPrice.TabIndex = 12
        '
        'cTxtNumerator
        '
        Me.cTxtNumerator.Location = New System.Drawing.Point(188, 330)
        Me.cTxtNumerator.MenuManager = Me.LDBarManager
        Me.cTxtNumerator.Name = "cTxtNumerator"
        Me.cTxtNumerator.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtNumerator.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtNumerator.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtNumerator.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtNumerator.Properties.Appearance.Options.UseFont = True
        Me.cTxtNumerator.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtNumerator.Properties.Appearance.Options.UseTextOptions = True
        Me.cTxtNumerator.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.cTxtNumerator.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtNumerator.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtNumerator.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtNumerator.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtNumerator.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtNumerator.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtNumerator.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtNumerator.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtNumerator.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtNumerator.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtNumerator.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtNumerator.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtNumerator.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtNumerator.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtNumerator.Properties.DisplayFormat.FormatString = "1.0000"
        Me.cTxtNumerator.Properties.EditFormat.FormatString = "1.0000"
        Me.cTxtNumerator.Properties.Mask.EditMask = "f4"
        Me.cTxtNumerator.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.cTxtNumerator.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.cTxtNumerator.Properties.MaxLength = 12
        Me.cTxtNumerator.Size = New System.Drawing.Size(278, 20)
        Me.cTxtNumerator.StyleController = Me.LayoutControl1
        Me.cTxtNumerator.TabIndex = 11
        '
        'CcboCompulsoryDemat
        '
        Me.CcboCompulsoryDemat.EditValue = "N"
        Me.CcboCompulsoryDemat.Location = New System.Drawing.Point(595, 378)
        Me.CcboCompulsoryDemat.MenuManager = Me.LDBarManager
        Me.CcboCompulsoryDemat.Name = "CcboCompulsoryDemat"
        Me.CcboCompulsoryDemat.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.CcboCompulsoryDemat.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CcboCompulsoryDemat.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CcboCompulsoryDemat.Properties.Appearance.Options.UseBackColor = True
        Me.CcboCompulsoryDemat.Properties.Appearance.Options.UseFont = True
        Me.CcboCompulsoryDemat.Properties.Appearance.Options.UseForeColor = True
        Me.CcboCompulsoryDemat.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CcboCompulsoryDemat.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.CcboCompulsoryDemat.Properties.AppearanceDisabled.Options.UseFont = True
        Me.CcboCompulsoryDemat.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.CcboCompulsoryDemat.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CcboCompulsoryDemat.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.CcboCompulsoryDemat.Properties.AppearanceDropDown.Options.UseFont = True
        Me.CcboCompulsoryDemat.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.CcboCompulsoryDemat.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.CcboCompulsoryDemat.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CcboCompulsoryDemat.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.CcboCompulsoryDemat.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.CcboCompulsoryDemat.Properties.AppearanceFocused.Options.UseFont = True
        Me.CcboCompulsoryDemat.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.CcboCompulsoryDemat.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CcboCompulsoryDemat.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.CcboCompulsoryDemat.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.CcboCompulsoryDemat.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.CcboCompulsoryDemat.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CcboCompulsoryDemat.Properties.Items.AddRange(New Object() {"Y", "N"})
        Me.CcboCompulsoryDemat.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.CcboCompulsoryDemat.Size = New System.Drawing.Size(82, 20)
        Me.CcboCompulsoryDemat.StyleController = Me.LayoutControl1
        Me.CcboCompulsoryDemat.TabIndex = 16
        '
        'chkExcludeSTT
        '
        Me.chkExcludeSTT.Location = New System.Drawing.Point(340, 248)
        Me.chkExcludeSTT.MenuManager = Me.LDBarManager
        Me.chkExcludeSTT.Name = "chkExcludeSTT"
        Me.chkExcludeSTT.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.chkExcludeSTT.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkExcludeSTT.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.chkExcludeSTT.Properties.Appearance.Options.UseBackColor = True
        Me.chkExcludeSTT.Properties.Appearance.Options.UseFont = True
        Me.chkExcludeSTT.Properties.Appearance.Options.UseForeColor = True
        Me.chkExcludeSTT.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.chkExcludeSTT.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkExcludeSTT.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.chkExcludeSTT.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.chkExcludeSTT.Properties.AppearanceDisabled.Options.UseFont = True
        Me.chkExcludeSTT.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.chkExcludeSTT.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.chkExcludeSTT.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkExcludeSTT.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.chkExcludeSTT.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.chkExcludeSTT.Properties.AppearanceFocused.Options.UseFont = True
        Me.chkExcludeSTT.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.chkExcludeSTT.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.chkExcludeSTT.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkExcludeSTT.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.chkExcludeSTT.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.chkExcludeSTT.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.chkExcludeSTT.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.chkExcludeSTT.Properties.Caption = ""
        Me.chkExcludeSTT.Size = New System.Drawing.Size(179, 19)
        Me.chkExcludeSTT.StyleController = Me.LayoutControl1
        Me.chkExcludeSTT.TabIndex = 77
        '
        'CcboUnitofTrading
        '
        Me.CcboUnitofTrading.EditValue = "Kgs."
        Me.CcboUnitofTrading.Location = New System.Drawing.Point(131, 224)
        Me.CcboUnitofTrading.MenuManager = Me.LDBarManager
        Me.CcboUnitofTrading.Name = "CcboUnitofTrading"
        Me.CcboUnitofTrading.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.CcboUnitofTrading.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CcboUnitofTrading.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CcboUnitofTrading.Properties.Appearance.Options.UseBackColor = True
        Me.CcboUnitofTrading.Properties.Appearance.Options.UseFont = True
        Me.CcboUnitofTrading.Properties.Appearance.Options.UseForeColor = True
        Me.CcboUnitofTrading.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CcboUnitofTrading.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.CcboUnitofTrading.Properties.AppearanceDisabled.Options.UseFont = True
        Me.CcboUnitofTrading.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.CcboUnitofTrading.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CcboUnitofTrading.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.CcboUnitofTrading.Properties.AppearanceDropDown.Options.UseFont = True
        Me.CcboUnitofTrading.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.CcboUnitofTrading.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.CcboUnitofTrading.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CcboUnitofTrading.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.CcboUnitofTrading.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.CcboUnitofTrading.Properties.AppearanceFocused.Options.UseFont = True
        Me.CcboUnitofTrading.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.CcboUnitofTrading.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CcboUnitofTrading.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.CcboUnitofTrading.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.CcboUnitofTrading.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.CcboUnitofTrading.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CcboUnitofTrading.Properties.Items.AddRange(New Object() {"Kgs.", "Qntl", "Gms", "MT", "Bales", "Cartons", "Barrel", "Currency", "Gallons", "Cents"})
        Me.CcboUnitofTrading.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.CcboUnitofTrading.Size = New System.Drawing.Size(388, 20)
        Me.CcboUnitofTrading.StyleController = Me.LayoutControl1
        Me.CcboUnitofTrading.TabIndex = 8
        '
        'CcboUnitOfMeasurement
        '
        Me.CcboUnitOfMeasurement.EditValue = "Kgs."
        Me.CcboUnitOfMeasurement.Location = New System.Drawing.Point(131, 200)
        Me.CcboUnitOfMeasurement.MenuManager = Me.LDBarManager
        Me.CcboUnitOfMeasurement.Name = "CcboUnitOfMeasurement"
        Me.CcboUnitOfMeasurement.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.CcboUnitOfMeasurement.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CcboUnitOfMeasurement.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.CcboUnitOfMeasurement.Properties.Appearance.Options.UseBackColor = True
        Me.CcboUnitOfMeasurement.Properties.Appearance.Options.UseFont = True
        Me.CcboUnitOfMeasurement.Properties.Appearance.Options.UseForeColor = True
        Me.CcboUnitOfMeasurement.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CcboUnitOfMeasurement.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.CcboUnitOfMeasurement.Properties.AppearanceDisabled.Options.UseFont = True
        Me.CcboUnitOfMeasurement.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.CcboUnitOfMeasurement.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CcboUnitOfMeasurement.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.CcboUnitOfMeasurement.Properties.AppearanceDropDown.Options.UseFont = True
        Me.CcboUnitOfMeasurement.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.CcboUnitOfMeasurement.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.CcboUnitOfMeasurement.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CcboUnitOfMeasurement.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.CcboUnitOfMeasurement.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.CcboUnitOfMeasurement.Properties.AppearanceFocused.Options.UseFont = True
        Me.CcboUnitOfMeasurement.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.CcboUnitOfMeasurement.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CcboUnitOfMeasurement.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.CcboUnitOfMeasurement.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.CcboUnitOfMeasurement.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.CcboUnitOfMeasurement.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CcboUnitOfMeasurement.Properties.Items.AddRange(New Object() {"Kgs.", "Qntl", "Gms", "Bags", "MT", "Cartons", "Barrel", "Maund", "Candy", "Currency", "Gallons", "Cents"})
        Me.CcboUnitOfMeasurement.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.CcboUnitOfMeasurement.Size = New System.Drawing.Size(388, 20)
        Me.CcboUnitOfMeasurement.StyleController = Me.LayoutControl1
        Me.CcboUnitOfMeasurement.TabIndex = 7
        '
        'DtContractExpiry
        '
        Me.DtContractExpiry.EditValue = Nothing
        Me.DtContractExpiry.Location = New System.Drawing.Point(188, 378)
        Me.DtContractExpiry.MenuManager = Me.LDBarManager
        Me.DtContractExpiry.Name = "DtContractExpiry"
        Me.DtContractExpiry.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.DtContractExpiry.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtContractExpiry.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.DtContractExpiry.Properties.Appearance.Options.UseBackColor = True
        Me.DtContractExpiry.Properties.Appearance.Options.UseFont = True
        Me.DtContractExpiry.Properties.Appearance.Options.UseForeColor = True
        Me.DtContractExpiry.Properties.AppearanceCalendar.WeekNumber.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtContractExpiry.Properties.AppearanceCalendar.WeekNumber.Options.UseFont = True
        Me.DtContractExpiry.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtContractExpiry.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.DtContractExpiry.Properties.AppearanceDisabled.Options.UseFont = True
        Me.DtContractExpiry.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.DtContractExpiry.Properties.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.DtContractExpiry.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtContractExpiry.Properties.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.DtContractExpiry.Properties.AppearanceDropDown.Options.UseBackColor = True
        Me.DtContractExpiry.Properties.AppearanceDropDown.Options.UseFont = True
        Me.DtContractExpiry.Properties.AppearanceDropDown.Options.UseForeColor = True
        Me.DtContractExpiry.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.DtContractExpiry.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtContractExpiry.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.DtContractExpiry.Properties.AppearanceFocused.Options.UseFont = True
        Me.DtContractExpiry.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DtContractExpiry.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.DtContractExpiry.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.DtContractExpiry.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.DtContractExpiry.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DtContractExpiry.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.DtContractExpiry.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.DtContractExpiry.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.DtContractExpiry.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.DtContractExpiry.Size = New System.Drawing.Size(164, 20)
        Me.DtContractExpiry.StyleController = Me.LayoutControl1
        Me.DtContractExpiry.TabIndex = 15
        '
        'LabelControl21
        '
        Me.LabelControl21.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl21.Appearance.Options.UseFont = True
        Me.LabelControl21.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl21.Location = New System.Drawing.Point(14, 32)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl21.Size = New System.Drawing.Size(113, 16)
        Me.LabelControl21.StyleController = Me.LayoutControl1
        Me.LabelControl21.TabIndex = 61
        Me.LabelControl21.Text = " Firm Name"
        '
        'LabelControl18
        '
        Me.LabelControl18.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl18.Appearance.Options.UseFont = True
        Me.LabelControl18.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl18.Location = New System.Drawing.Point(253, 176)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl18.Size = New System.Drawing.Size(83, 16)
        Me.LabelControl18.StyleController = Me.LayoutControl1
        Me.LabelControl18.TabIndex = 59
        Me.LabelControl18.Text = " Tradeable Lot"
        '
        'LabelControl24
        '
        Me.LabelControl24.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl24.Appearance.Options.UseFont = True
        Me.LabelControl24.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl24.Location = New System.Drawing.Point(470, 378)
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Padding = New System.Windows.Forms.Padding(4, 2, 0, 0)
        Me.LabelControl24.Size = New System.Drawing.Size(121, 16)
        Me.LabelControl24.StyleController = Me.LayoutControl1
        Me.LabelControl24.TabIndex = 56
        Me.LabelControl24.Text = "Compulsory Demat"
        '
        'LabelControl16
        '
        Me.LabelControl16.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl16.Appearance.Options.UseFont = True
        Me.LabelControl16.Location = New System.Drawing.Point(192, 248)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl16.Size = New System.Drawing.Size(57, 16)
        Me.LabelControl16.StyleController = Me.LayoutControl1
        Me.LabelControl16.TabIndex = 53
        Me.LabelControl16.Text = "(In Months)"
        '
        'LabelControl15
        '
        Me.LabelControl15.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl15.Appearance.Options.UseFont = True
        Me.LabelControl15.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl15.Location = New System.Drawing.Point(10, 354)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl15.Size = New System.Drawing.Size(174, 16)
        Me.LabelControl15.StyleController = Me.LayoutControl1
        Me.LabelControl15.TabIndex = 52
        Me.LabelControl15.Text = " Denominator General"
        '
        'LabelControl23
        '
        Me.LabelControl23.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl23.Appearance.Options.UseFont = True
        Me.LabelControl23.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl23.Location = New System.Drawing.Point(10, 330)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl23.Size = New System.Drawing.Size(174, 16)
        Me.LabelControl23.StyleController = Me.LayoutControl1
        Me.LabelControl23.TabIndex = 51
        Me.LabelControl23.Text = " Numerator-General"
        '
        'LabelControl17
        '
        Me.LabelControl17.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl17.Appearance.Options.UseFont = True
        Me.LabelControl17.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl17.Location = New System.Drawing.Point(10, 378)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl17.Size = New System.Drawing.Size(174, 16)
        Me.LabelControl17.StyleController = Me.LayoutControl1
        Me.LabelControl17.TabIndex = 55
        Me.LabelControl17.Text = " Contract Expiry"
        '
        'LabelControl20
        '
        Me.LabelControl20.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl20.Appearance.Options.UseFont = True
        Me.LabelControl20.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl20.Location = New System.Drawing.Point(470, 354)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Padding = New System.Windows.Forms.Padding(4, 2, 0, 0)
        Me.LabelControl20.Size = New System.Drawing.Size(121, 16)
        Me.LabelControl20.StyleController = Me.LayoutControl1
        Me.LabelControl20.TabIndex = 48
        Me.LabelControl20.Text = "  Price"
        '
        'LabelControl19
        '
        Me.LabelControl19.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl19.Appearance.Options.UseFont = True
        Me.LabelControl19.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Vertical
        Me.LabelControl19.Location = New System.Drawing.Point(470, 330)
        Me.LabelControl19.Name = "LabelControl19"
    End Sub

End Class
