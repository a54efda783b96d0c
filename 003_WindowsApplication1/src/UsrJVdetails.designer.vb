<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UsrJVDetails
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UsrJVDetails))
        Me.Reporejdate = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.GridColumn46 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepChequeNumber = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.GridColumn47 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepChequeDate = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.GridColumn48 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepMICRCode = New DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit()
        Me.grVwMicrCode = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn49 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NCHQBOUNCED = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Repochkjrgchqbounce = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grConJrgbankdetails = New DevExpress.XtraGrid.GridControl()
        Me.grVwVelnedexBankDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn44 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn45 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepChequeAmount = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.GridView8 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LayoutControlGroupfatca = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.tbPage = New DevExpress.XtraLayout.TabbedControlGroup()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.grpjrgbankdetails = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.grpjrgdetails = New System.Windows.Forms.GroupBox()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl88 = New DevExpress.XtraEditors.LabelControl()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.StyleController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.grConJVfirmexch = New DevExpress.XtraGrid.GridControl()
        Me.grVwJVfirmexch = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn170 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn171 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn172 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Repoldjvexch = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.chkclearjvdetails = New System.Windows.Forms.CheckBox()
        Me.LabelControl80 = New DevExpress.XtraEditors.LabelControl()
        Me.cboVelnedexFirmNumber = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cboVelnedexJVExchange = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cboVelnedexJVSeries = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.ntxtJrgjvAmt = New DevExpress.XtraEditors.TextEdit()
        Me.geSchemeDescription = New DevExpress.XtraEditors.GridLookUpEdit()
        Me.grVwSchemeDescription = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CSCHEME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.mnoVelnedexJvNarration = New DevExpress.XtraEditors.MemoExEdit()
        Me.lblNarration = New DevExpress.XtraEditors.LabelControl()
        Me.lblExchange = New DevExpress.XtraEditors.LabelControl()
        Me.lblFirmCode = New DevExpress.XtraEditors.LabelControl()
        Me.lblJVAmount = New DevExpress.XtraEditors.LabelControl()
        Me.lblJVSeries = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl72 = New DevExpress.XtraEditors.LabelControl()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlGroup7 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayoutControlItemuid = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblsubbrokvaliddt = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup45 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.ImageCollection2 = New DevExpress.Utils.ImageCollection(Me.components)
        CType(Me.Reporejdate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Reporejdate.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepChequeNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepChequeDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepChequeDate.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepMICRCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwMicrCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repochkjrgchqbounce, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConJrgbankdetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwVelnedexBankDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepChequeAmount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroupfatca, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpjrgbankdetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpjrgdetails.SuspendLayout()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConJVfirmexch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwJVfirmexch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repoldjvexch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboVelnedexFirmNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboVelnedexJVExchange.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboVelnedexJVSeries.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtJrgjvAmt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.geSchemeDescription.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwSchemeDescription, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mnoVelnedexJvNarration.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItemuid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblsubbrokvaliddt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup45, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Reporejdate
        '
        Me.Reporejdate.AutoHeight = False
        Me.Reporejdate.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Reporejdate.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Reporejdate.Name = "Reporejdate"
        '
        'GridColumn46
        '
        Me.GridColumn46.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn46.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn46.Caption = "Cheque No"
        Me.GridColumn46.ColumnEdit = Me.RepChequeNumber
        Me.GridColumn46.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn46.FieldName = "NINSTNUM"
        Me.GridColumn46.Name = "GridColumn46"
        Me.GridColumn46.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn46.OptionsFilter.AllowFilter = False
        Me.GridColumn46.Visible = True
        Me.GridColumn46.VisibleIndex = 2
        Me.GridColumn46.Width = 93
        '
        'RepChequeNumber
        '
        Me.RepChequeNumber.Appearance.Options.UseTextOptions = True
        Me.RepChequeNumber.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.RepChequeNumber.AppearanceDisabled.Options.UseTextOptions = True
        Me.RepChequeNumber.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.RepChequeNumber.AppearanceFocused.Options.UseTextOptions = True
        Me.RepChequeNumber.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.RepChequeNumber.AppearanceReadOnly.Options.UseTextOptions = True
        Me.RepChequeNumber.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.RepChequeNumber.AutoHeight = False
        Me.RepChequeNumber.Mask.EditMask = "\d+"
        Me.RepChequeNumber.Mask.IgnoreMaskBlank = False
        Me.RepChequeNumber.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.RepChequeNumber.Mask.UseMaskAsDisplayFormat = True
        Me.RepChequeNumber.MaxLength = 10
        Me.RepChequeNumber.Name = "RepChequeNumber"
        '
        'GridColumn47
        '
        Me.GridColumn47.Caption = "Cheque Date"
        Me.GridColumn47.ColumnEdit = Me.RepChequeDate
        Me.GridColumn47.FieldName = "DINSTDT"
        Me.GridColumn47.Name = "GridColumn47"
        Me.GridColumn47.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn47.OptionsFilter.AllowFilter = False
        Me.GridColumn47.Visible = True
        Me.GridColumn47.VisibleIndex = 3
        Me.GridColumn47.Width = 85
        '
        'RepChequeDate
        '
        Me.RepChequeDate.AutoHeight = False
        Me.RepChequeDate.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepChequeDate.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepChequeDate.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.RepChequeDate.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.RepChequeDate.EditFormat.FormatString = "dd/MM/yyyy"
        Me.RepChequeDate.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.RepChequeDate.Mask.EditMask = "dd/MM/yyyy"
        Me.RepChequeDate.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTime
        Me.RepChequeDate.Name = "RepChequeDate"
        '
        'GridColumn48
        '
        Me.GridColumn48.Caption = "MICR Code"
        Me.GridColumn48.ColumnEdit = Me.RepMICRCode
        Me.GridColumn48.FieldName = "LMICRCODE"
        Me.GridColumn48.Name = "GridColumn48"
        Me.GridColumn48.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn48.OptionsFilter.AllowFilter = False
        Me.GridColumn48.Visible = True
        Me.GridColumn48.VisibleIndex = 4
        Me.GridColumn48.Width = 102
        '
        'RepMICRCode
        '
        Me.RepMICRCode.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepMICRCode.DisplayMember = "LMICRCODE"
        Me.RepMICRCode.ImmediatePopup = True
        Me.RepMICRCode.Name = "RepMICRCode"
        Me.RepMICRCode.NullText = ""
        Me.RepMICRCode.PopupFormSize = New System.Drawing.Size(500, 300)
        Me.RepMICRCode.ValueMember = "LMICRCODE"
        Me.RepMICRCode.View = Me.grVwMicrCode
        '
        'grVwMicrCode
        '
        Me.grVwMicrCode.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.grVwMicrCode.Name = "grVwMicrCode"
        Me.grVwMicrCode.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.grVwMicrCode.OptionsView.ShowAutoFilterRow = True
        Me.grVwMicrCode.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grVwMicrCode.OptionsView.ShowGroupPanel = False
        '
        'GridColumn49
        '
        Me.GridColumn49.Caption = "BANK NAME"
        Me.GridColumn49.FieldName = "SBANKNAME"
        Me.GridColumn49.Name = "GridColumn49"
        Me.GridColumn49.OptionsColumn.AllowEdit = False
        Me.GridColumn49.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn49.OptionsFilter.AllowFilter = False
        Me.GridColumn49.Visible = True
        Me.GridColumn49.VisibleIndex = 5
        Me.GridColumn49.Width = 244
        '
        'NCHQBOUNCED
        '
        Me.NCHQBOUNCED.Caption = "Bounce"
        Me.NCHQBOUNCED.ColumnEdit = Me.Repochkjrgchqbounce
        Me.NCHQBOUNCED.FieldName = "NCHQBOUNCED"
        Me.NCHQBOUNCED.Name = "NCHQBOUNCED"
        Me.NCHQBOUNCED.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.NCHQBOUNCED.OptionsFilter.AllowFilter = False
        Me.NCHQBOUNCED.Visible = True
        Me.NCHQBOUNCED.VisibleIndex = 6
        Me.NCHQBOUNCED.Width = 83
        '
        'Repochkjrgchqbounce
        '
        Me.Repochkjrgchqbounce.AutoHeight = False
        Me.Repochkjrgchqbounce.Caption = "Bounce"
        Me.Repochkjrgchqbounce.Name = "Repochkjrgchqbounce"
        Me.Repochkjrgchqbounce.ValueChecked = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Repochkjrgchqbounce.ValueGrayed = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Repochkjrgchqbounce.ValueUnchecked = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.grConJrgbankdetails
        Me.GridView2.Name = "GridView2"
        Me.GridView2.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Never
        '
        'grConJrgbankdetails
        '
        Me.grConJrgbankdetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConJrgbankdetails.Location = New System.Drawing.Point(14, 182)
        Me.grConJrgbankdetails.MainView = Me.grVwVelnedexBankDetails
        Me.grConJrgbankdetails.Margin = New System.Windows.Forms.Padding(2)
        Me.grConJrgbankdetails.Name = "grConJrgbankdetails"
        Me.grConJrgbankdetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.Repochkjrgchqbounce, Me.RepMICRCode, Me.RepChequeDate, Me.RepChequeAmount, Me.RepChequeNumber})
        Me.grConJrgbankdetails.Size = New System.Drawing.Size(951, 178)
        Me.grConJrgbankdetails.TabIndex = 237
        Me.grConJrgbankdetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwVelnedexBankDetails, Me.GridView8, Me.GridView2})
        '
        'grVwVelnedexBankDetails
        '
        Me.grVwVelnedexBankDetails.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grVwVelnedexBankDetails.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grVwVelnedexBankDetails.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.grVwVelnedexBankDetails.ColumnPanelRowHeight = 20
        Me.grVwVelnedexBankDetails.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn44, Me.GridColumn45, Me.GridColumn46, Me.GridColumn47, Me.GridColumn48, Me.GridColumn49, Me.NCHQBOUNCED})
        Me.grVwVelnedexBankDetails.CustomizationFormBounds = New System.Drawing.Rectangle(308, 386, 208, 195)
        Me.grVwVelnedexBankDetails.GridControl = Me.grConJrgbankdetails
        Me.grVwVelnedexBankDetails.Name = "grVwVelnedexBankDetails"
        Me.grVwVelnedexBankDetails.OptionsCustomization.AllowColumnMoving = False
        Me.grVwVelnedexBankDetails.OptionsCustomization.AllowFilter = False
        Me.grVwVelnedexBankDetails.OptionsCustomization.AllowGroup = False
        Me.grVwVelnedexBankDetails.OptionsCustomization.AllowSort = False
        Me.grVwVelnedexBankDetails.OptionsDetail.AutoZoomDetail = True
        Me.grVwVelnedexBankDetails.OptionsMenu.EnableColumnMenu = False
        Me.grVwVelnedexBankDetails.OptionsNavigation.EnterMoveNextColumn = True
        Me.grVwVelnedexBankDetails.OptionsView.RowAutoHeight = True
        Me.grVwVelnedexBankDetails.OptionsView.ShowGroupPanel = False
        '
        'GridColumn44
        '
        Me.GridColumn44.Caption = "Category/Broker"
        Me.GridColumn44.FieldName = "SPARTI"
        Me.GridColumn44.Name = "GridColumn44"
        Me.GridColumn44.OptionsColumn.AllowEdit = False
        Me.GridColumn44.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn44.OptionsColumn.FixedWidth = True
        Me.GridColumn44.OptionsFilter.AllowFilter = False
        Me.GridColumn44.Visible = True
        Me.GridColumn44.VisibleIndex = 0
        Me.GridColumn44.Width = 234
        '
        'GridColumn45
        '
        Me.GridColumn45.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn45.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn45.Caption = "Amount"
        Me.GridColumn45.ColumnEdit = Me.RepChequeAmount
        Me.GridColumn45.FieldName = "NAMOUNT"
        Me.GridColumn45.Name = "GridColumn45"
        Me.GridColumn45.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn45.OptionsFilter.AllowFilter = False
        Me.GridColumn45.Visible = True
        Me.GridColumn45.VisibleIndex = 1
        Me.GridColumn45.Width = 99
        '
        'RepChequeAmount
        '
        Me.RepChequeAmount.Appearance.Options.UseTextOptions = True
        Me.RepChequeAmount.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.RepChequeAmount.AppearanceDisabled.Options.UseTextOptions = True
        Me.RepChequeAmount.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.RepChequeAmount.AppearanceFocused.Options.UseTextOptions = True
        Me.RepChequeAmount.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.RepChequeAmount.AppearanceReadOnly.Options.UseTextOptions = True
        Me.RepChequeAmount.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.RepChequeAmount.AutoHeight = False
        Me.RepChequeAmount.Mask.EditMask = "\d{1,10}\.\d{2}"
        Me.RepChequeAmount.Mask.IgnoreMaskBlank = False
        Me.RepChequeAmount.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.RepChequeAmount.Mask.UseMaskAsDisplayFormat = True
        Me.RepChequeAmount.MaxLength = 10
        Me.RepChequeAmount.Name = "RepChequeAmount"
        '
        'GridView8
        '
        Me.GridView8.GridControl = Me.grConJrgbankdetails
        Me.GridView8.Name = "GridView8"
        '
        'LayoutControlGroupfatca
        '
        Me.LayoutControlGroupfatca.CustomizationFormText = "FATCA Tab"
        Me.LayoutControlGroupfatca.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroupfatca.Name = "LayoutControlGroupfatca"
        Me.LayoutControlGroupfatca.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroupfatca.Size = New System.Drawing.Size(962, 547)
        Me.LayoutControlGroupfatca.Text = "FATCA Tab"
        '
        'tbPage
        '
        Me.tbPage.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPage.AppearanceGroup.Options.UseFont = True
        Me.tbPage.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPage.AppearanceItemCaption.Options.UseFont = True
        Me.tbPage.AppearanceTabPage.Header.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPage.AppearanceTabPage.Header.Options.UseFont = True
        Me.tbPage.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.tbPage.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.tbPage.AppearanceTabPage.PageClient.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.tbPage.AppearanceTabPage.PageClient.Options.UseFont = True
        Me.tbPage.CustomizationFormText = "tbPage"
        Me.tbPage.HeaderOrientation = DevExpress.XtraTab.TabOrientation.Horizontal
        Me.tbPage.Location = New System.Drawing.Point(0, 0)
        Me.tbPage.MultiLine = DevExpress.Utils.DefaultBoolean.[True]
        Me.tbPage.Name = "tbPage"
        Me.tbPage.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.tbPage.SelectedTabPage = Nothing
        Me.tbPage.SelectedTabPageIndex = -1
        Me.tbPage.Size = New System.Drawing.Size(979, 546)
        Me.tbPage.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup1.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup1.CustomizationFormText = "Transaction Header"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Transaction Header"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 5, 0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(984, 546)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.LayoutControlGroup2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup2.CustomizationFormText = "JV Transactions"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.grpjrgbankdetails, Me.LayoutControlItem1, Me.EmptySpaceItem1})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "JV Transactions"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(979, 546)
        Me.LayoutControlGroup2.Text = "JV Transactions"
        '
        'grpjrgbankdetails
        '
        Me.grpjrgbankdetails.Control = Me.grConJrgbankdetails
        Me.grpjrgbankdetails.CustomizationFormText = "Bank Details"
        Me.grpjrgbankdetails.Location = New System.Drawing.Point(0, 132)
        Me.grpjrgbankdetails.Name = "grpjrgbankdetails"
        Me.grpjrgbankdetails.Size = New System.Drawing.Size(955, 199)
        Me.grpjrgbankdetails.Text = "Bank Details"
        Me.grpjrgbankdetails.TextLocation = DevExpress.Utils.Locations.Top
        Me.grpjrgbankdetails.TextSize = New System.Drawing.Size(70, 14)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.grpjrgdetails
        Me.LayoutControlItem1.CustomizationFormText = "VELNEDEX Details"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "VELNEDEX Details"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(955, 132)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'grpjrgdetails
        '
        Me.grpjrgdetails.Controls.Add(Me.PanelControl3)
        Me.grpjrgdetails.Controls.Add(Me.chkclearjvdetails)
        Me.grpjrgdetails.Controls.Add(Me.LabelControl80)
        Me.grpjrgdetails.Controls.Add(Me.cboVelnedexFirmNumber)
        Me.grpjrgdetails.Controls.Add(Me.cboVelnedexJVExchange)
        Me.grpjrgdetails.Controls.Add(Me.cboVelnedexJVSeries)
        Me.grpjrgdetails.Controls.Add(Me.ntxtJrgjvAmt)
        Me.grpjrgdetails.Controls.Add(Me.geSchemeDescription)
        Me.grpjrgdetails.Controls.Add(Me.mnoVelnedexJvNarration)
        Me.grpjrgdetails.Controls.Add(Me.lblNarration)
        Me.grpjrgdetails.Controls.Add(Me.lblExchange)
        Me.grpjrgdetails.Controls.Add(Me.lblFirmCode)
        Me.grpjrgdetails.Controls.Add(Me.lblJVAmount)
        Me.grpjrgdetails.Controls.Add(Me.lblJVSeries)
        Me.grpjrgdetails.Controls.Add(Me.LabelControl72)
        Me.grpjrgdetails.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpjrgdetails.Location = New System.Drawing.Point(14, 33)
        Me.grpjrgdetails.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grpjrgdetails.Name = "grpjrgdetails"
        Me.grpjrgdetails.Padding = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.grpjrgdetails.Size = New System.Drawing.Size(951, 128)
        Me.grpjrgdetails.TabIndex = 237
        Me.grpjrgdetails.TabStop = False
        Me.grpjrgdetails.Text = "Velnedex Details"
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.LabelControl88)
        Me.PanelControl3.Controls.Add(Me.grConJVfirmexch)
        Me.PanelControl3.Location = New System.Drawing.Point(485, 10)
        Me.PanelControl3.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(242, 117)
        Me.PanelControl3.TabIndex = 35
        '
        'LabelControl88
        '
        Me.LabelControl88.Location = New System.Drawing.Point(36, 4)
        Me.LabelControl88.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl88.Name = "LabelControl88"
        Me.LabelControl88.Size = New System.Drawing.Size(169, 14)
        Me.LabelControl88.StyleController = Me.LayoutControl1
        Me.LabelControl88.TabIndex = 35
        Me.LabelControl88.Text = "Firm Exchange / JV Exchange"
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Appearance.Control.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControl1.Appearance.Control.Options.UseFont = True
        Me.LayoutControl1.Appearance.ControlDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControl1.Appearance.ControlDisabled.Options.UseFont = True
        Me.LayoutControl1.Appearance.ControlFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControl1.Appearance.ControlFocused.Options.UseFont = True
        Me.LayoutControl1.Appearance.DisabledLayoutItem.ForeColor = System.Drawing.Color.Black
        Me.LayoutControl1.Appearance.DisabledLayoutItem.Options.UseForeColor = True
        Me.LayoutControl1.AutoScroll = False
        Me.LayoutControl1.Controls.Add(Me.grpjrgdetails)
        Me.LayoutControl1.Controls.Add(Me.grConJrgbankdetails)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroupfatca, Me.tbPage})
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(0, 188, 297, 492)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(984, 546)
        Me.LayoutControl1.StyleController = Me.StyleController
        Me.LayoutControl1.TabIndex = 2
        Me.LayoutControl1.Text = "Layout Control"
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
        'grConJVfirmexch
        '
        Me.grConJVfirmexch.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConJVfirmexch.Location = New System.Drawing.Point(5, 21)
        Me.grConJVfirmexch.MainView = Me.grVwJVfirmexch
        Me.grConJVfirmexch.Margin = New System.Windows.Forms.Padding(2)
        Me.grConJVfirmexch.Name = "grConJVfirmexch"
        Me.grConJVfirmexch.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.Repoldjvexch})
        Me.grConJVfirmexch.Size = New System.Drawing.Size(232, 93)
        Me.grConJVfirmexch.TabIndex = 34
        Me.grConJVfirmexch.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwJVfirmexch})
        '
        'grVwJVfirmexch
        '
        Me.grVwJVfirmexch.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn170, Me.GridColumn171, Me.GridColumn172})
        Me.grVwJVfirmexch.GridControl = Me.grConJVfirmexch
        Me.grVwJVfirmexch.Name = "grVwJVfirmexch"
        Me.grVwJVfirmexch.OptionsView.ShowGroupPanel = False
        '
        'GridColumn170
        '
        Me.GridColumn170.Caption = "CHK"
        Me.GridColumn170.FieldName = "NSELECTED"
        Me.GridColumn170.Name = "GridColumn170"
        Me.GridColumn170.Visible = True
        Me.GridColumn170.VisibleIndex = 0
        Me.GridColumn170.Width = 35
        '
        'GridColumn171
        '
        Me.GridColumn171.Caption = "Firm Code"
        Me.GridColumn171.FieldName = "SPARTI"
        Me.GridColumn171.Name = "GridColumn171"
        Me.GridColumn171.OptionsColumn.AllowEdit = False
        Me.GridColumn171.Visible = True
        Me.GridColumn171.VisibleIndex = 1
        Me.GridColumn171.Width = 152
        '
        'GridColumn172
        '
        Me.GridColumn172.Caption = "JV Exchg"
        Me.GridColumn172.ColumnEdit = Me.Repoldjvexch
        Me.GridColumn172.FieldName = "SJVEXCHG"
        Me.GridColumn172.Name = "GridColumn172"
        Me.GridColumn172.Visible = True
        Me.GridColumn172.VisibleIndex = 2
        Me.GridColumn172.Width = 105
        '
        'Repoldjvexch
        '
        Me.Repoldjvexch.AutoHeight = False
        Me.Repoldjvexch.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Repoldjvexch.MaxLength = 4
        Me.Repoldjvexch.Name = "Repoldjvexch"
        '
        'chkclearjvdetails
        '
        Me.chkclearjvdetails.AutoSize = True
        Me.chkclearjvdetails.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkclearjvdetails.Enabled = False
        Me.chkclearjvdetails.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.chkclearjvdetails.ForeColor = System.Drawing.Color.Black
        Me.chkclearjvdetails.Location = New System.Drawing.Point(222, 12)
        Me.chkclearjvdetails.Margin = New System.Windows.Forms.Padding(2)
        Me.chkclearjvdetails.Name = "chkclearjvdetails"
        Me.chkclearjvdetails.Size = New System.Drawing.Size(15, 14)
        Me.chkclearjvdetails.TabIndex = 32
        Me.chkclearjvdetails.UseVisualStyleBackColor = True
        '
        'LabelControl80
        '
        Me.LabelControl80.Location = New System.Drawing.Point(136, 10)
        Me.LabelControl80.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl80.Name = "LabelControl80"
        Me.LabelControl80.Size = New System.Drawing.Size(80, 14)
        Me.LabelControl80.StyleController = Me.LayoutControl1
        Me.LabelControl80.TabIndex = 14
        Me.LabelControl80.Text = "(*) - Mandatory"
        '
        'cboVelnedexFirmNumber
        '
        Me.cboVelnedexFirmNumber.EnterMoveNextControl = True
        Me.cboVelnedexFirmNumber.Location = New System.Drawing.Point(82, 53)
        Me.cboVelnedexFirmNumber.Margin = New System.Windows.Forms.Padding(2)
        Me.cboVelnedexFirmNumber.Name = "cboVelnedexFirmNumber"
        Me.cboVelnedexFirmNumber.Properties.AutoHeight = False
        Me.cboVelnedexFirmNumber.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboVelnedexFirmNumber.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.cboVelnedexFirmNumber.Properties.DropDownRows = 10
        Me.cboVelnedexFirmNumber.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cboVelnedexFirmNumber.Size = New System.Drawing.Size(80, 18)
        Me.cboVelnedexFirmNumber.StyleController = Me.LayoutControl1
        Me.cboVelnedexFirmNumber.TabIndex = 9
        '
        'cboVelnedexJVExchange
        '
        Me.cboVelnedexJVExchange.EnterMoveNextControl = True
        Me.cboVelnedexJVExchange.Location = New System.Drawing.Point(386, 53)
        Me.cboVelnedexJVExchange.Margin = New System.Windows.Forms.Padding(2)
        Me.cboVelnedexJVExchange.Name = "cboVelnedexJVExchange"
        Me.cboVelnedexJVExchange.Properties.AutoHeight = False
        Me.cboVelnedexJVExchange.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboVelnedexJVExchange.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.cboVelnedexJVExchange.Properties.DropDownRows = 10
        Me.cboVelnedexJVExchange.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cboVelnedexJVExchange.Size = New System.Drawing.Size(94, 18)
        Me.cboVelnedexJVExchange.StyleController = Me.LayoutControl1
        Me.cboVelnedexJVExchange.TabIndex = 11
        '
        'cboVelnedexJVSeries
        '
        Me.cboVelnedexJVSeries.EnterMoveNextControl = True
        Me.cboVelnedexJVSeries.Location = New System.Drawing.Point(232, 53)
        Me.cboVelnedexJVSeries.Margin = New System.Windows.Forms.Padding(2)
        Me.cboVelnedexJVSeries.Name = "cboVelnedexJVSeries"
        Me.cboVelnedexJVSeries.Properties.AutoHeight = False
        Me.cboVelnedexJVSeries.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboVelnedexJVSeries.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.cboVelnedexJVSeries.Properties.DropDownRows = 10
        Me.cboVelnedexJVSeries.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cboVelnedexJVSeries.Size = New System.Drawing.Size(86, 18)
        Me.cboVelnedexJVSeries.StyleController = Me.LayoutControl1
        Me.cboVelnedexJVSeries.TabIndex = 10
        '
        'ntxtJrgjvAmt
        '
        Me.ntxtJrgjvAmt.EnterMoveNextControl = True
        Me.ntxtJrgjvAmt.Location = New System.Drawing.Point(386, 23)
        Me.ntxtJrgjvAmt.Margin = New System.Windows.Forms.Padding(2)
        Me.ntxtJrgjvAmt.Name = "ntxtJrgjvAmt"
        Me.ntxtJrgjvAmt.Properties.Appearance.Options.UseTextOptions = True
        Me.ntxtJrgjvAmt.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtJrgjvAmt.Properties.AppearanceDisabled.Options.UseTextOptions = True
        Me.ntxtJrgjvAmt.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtJrgjvAmt.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.ntxtJrgjvAmt.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtJrgjvAmt.Properties.AppearanceReadOnly.Options.UseTextOptions = True
        Me.ntxtJrgjvAmt.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtJrgjvAmt.Properties.AutoHeight = False
        Me.ntxtJrgjvAmt.Properties.Mask.EditMask = "\d{1,10}\.\d{2}"
        Me.ntxtJrgjvAmt.Properties.Mask.IgnoreMaskBlank = False
        Me.ntxtJrgjvAmt.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ntxtJrgjvAmt.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ntxtJrgjvAmt.Properties.MaxLength = 10
        Me.ntxtJrgjvAmt.Size = New System.Drawing.Size(94, 18)
        Me.ntxtJrgjvAmt.StyleController = Me.LayoutControl1
        Me.ntxtJrgjvAmt.TabIndex = 8
        '
        'geSchemeDescription
        '
        Me.geSchemeDescription.EditValue = ""
        Me.geSchemeDescription.EnterMoveNextControl = True
        Me.geSchemeDescription.Location = New System.Drawing.Point(83, 26)
        Me.geSchemeDescription.Margin = New System.Windows.Forms.Padding(2)
        Me.geSchemeDescription.Name = "geSchemeDescription"
        Me.geSchemeDescription.Properties.AutoHeight = False
        Me.geSchemeDescription.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.geSchemeDescription.Properties.DisplayMember = "CSCHEME"
        Me.geSchemeDescription.Properties.NullText = ""
        Me.geSchemeDescription.Properties.PopupFilterMode = DevExpress.XtraEditors.PopupFilterMode.StartsWith
        Me.geSchemeDescription.Properties.PopupFormSize = New System.Drawing.Size(313, 300)
        Me.geSchemeDescription.Properties.PopupResizeMode = DevExpress.XtraEditors.Controls.ResizeMode.LiveResize
        Me.geSchemeDescription.Properties.ValueMember = "CSCHEME"
        Me.geSchemeDescription.Properties.View = Me.grVwSchemeDescription
        Me.geSchemeDescription.Size = New System.Drawing.Size(235, 18)
        Me.geSchemeDescription.StyleController = Me.LayoutControl1
        Me.geSchemeDescription.TabIndex = 7
        Me.geSchemeDescription.TabStop = False
        Me.geSchemeDescription.ToolTipIconType = DevExpress.Utils.ToolTipIconType.None
        '
        'grVwSchemeDescription
        '
        Me.grVwSchemeDescription.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CSCHEME})
        Me.grVwSchemeDescription.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFocus
        Me.grVwSchemeDescription.Name = "grVwSchemeDescription"
        Me.grVwSchemeDescription.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.grVwSchemeDescription.OptionsView.ShowAutoFilterRow = True
        Me.grVwSchemeDescription.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grVwSchemeDescription.OptionsView.ShowGroupPanel = False
        '
        'CSCHEME
        '
        Me.CSCHEME.AppearanceHeader.Options.UseTextOptions = True
        Me.CSCHEME.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CSCHEME.Caption = "Scheme Description"
        Me.CSCHEME.FieldName = "CSCHEME"
        Me.CSCHEME.Name = "CSCHEME"
        Me.CSCHEME.Visible = True
        Me.CSCHEME.VisibleIndex = 0
        Me.CSCHEME.Width = 313
        '
        'mnoVelnedexJvNarration
        '
        Me.mnoVelnedexJvNarration.Location = New System.Drawing.Point(82, 75)
        Me.mnoVelnedexJvNarration.Margin = New System.Windows.Forms.Padding(2)
        Me.mnoVelnedexJvNarration.Name = "mnoVelnedexJvNarration"
        Me.mnoVelnedexJvNarration.Properties.AcceptsReturn = False
        Me.mnoVelnedexJvNarration.Properties.AutoHeight = False
        Me.mnoVelnedexJvNarration.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.DropDown)})
        Me.mnoVelnedexJvNarration.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.mnoVelnedexJvNarration.Properties.MaxLength = 100
        Me.mnoVelnedexJvNarration.Properties.PopupFormMinSize = New System.Drawing.Size(530, 100)
        Me.mnoVelnedexJvNarration.Properties.PopupFormSize = New System.Drawing.Size(530, 100)
        Me.mnoVelnedexJvNarration.Properties.ShowIcon = False
        Me.mnoVelnedexJvNarration.Size = New System.Drawing.Size(398, 37)
        Me.mnoVelnedexJvNarration.StyleController = Me.LayoutControl1
        Me.mnoVelnedexJvNarration.TabIndex = 13
        '
        'lblNarration
        '
        Me.lblNarration.Location = New System.Drawing.Point(6, 78)
        Me.lblNarration.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.lblNarration.Name = "lblNarration"
        Me.lblNarration.Size = New System.Drawing.Size(47, 14)
        Me.lblNarration.StyleController = Me.LayoutControl1
        Me.lblNarration.TabIndex = 6
        Me.lblNarration.Text = "Narration"
        '
        'lblExchange
        '
        Me.lblExchange.Location = New System.Drawing.Point(325, 54)
        Me.lblExchange.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.lblExchange.Name = "lblExchange"
        Me.lblExchange.Size = New System.Drawing.Size(48, 14)
        Me.lblExchange.StyleController = Me.LayoutControl1
        Me.lblExchange.TabIndex = 4
        Me.lblExchange.Text = "Exchange"
        '
        'lblFirmCode
        '
        Me.lblFirmCode.Location = New System.Drawing.Point(6, 54)
        Me.lblFirmCode.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.lblFirmCode.Name = "lblFirmCode"
        Me.lblFirmCode.Size = New System.Drawing.Size(50, 14)
        Me.lblFirmCode.StyleController = Me.LayoutControl1
        Me.lblFirmCode.TabIndex = 2
        Me.lblFirmCode.Text = "Firm Code"
        '
        'lblJVAmount
        '
        Me.lblJVAmount.Location = New System.Drawing.Point(325, 26)
        Me.lblJVAmount.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.lblJVAmount.Name = "lblJVAmount"
        Me.lblJVAmount.Size = New System.Drawing.Size(56, 14)
        Me.lblJVAmount.StyleController = Me.LayoutControl1
        Me.lblJVAmount.TabIndex = 1
        Me.lblJVAmount.Text = "JV Amount"
        '
        'lblJVSeries
        '
        Me.lblJVSeries.Location = New System.Drawing.Point(174, 54)
        Me.lblJVSeries.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.lblJVSeries.Name = "lblJVSeries"
        Me.lblJVSeries.Size = New System.Drawing.Size(47, 14)
        Me.lblJVSeries.StyleController = Me.LayoutControl1
        Me.lblJVSeries.TabIndex = 3
        Me.lblJVSeries.Text = "JV Series"
        '
        'LabelControl72
        '
        Me.LabelControl72.Location = New System.Drawing.Point(8, 28)
        Me.LabelControl72.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LabelControl72.Name = "LabelControl72"
        Me.LabelControl72.Size = New System.Drawing.Size(70, 14)
        Me.LabelControl72.StyleController = Me.LayoutControl1
        Me.LabelControl72.TabIndex = 0
        Me.LabelControl72.Text = "Scheme Desc"
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 331)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(955, 172)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup7
        '
        Me.LayoutControlGroup7.CustomizationFormText = "btnGroup"
        Me.LayoutControlGroup7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup7.Name = "LayoutControlGroup7"
        Me.LayoutControlGroup7.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup7.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup7.Size = New System.Drawing.Size(251, 56)
        Me.LayoutControlGroup7.Text = "btnGroup"
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "folder.png")
        Me.ImageCollectionNew.Images.SetKeyName(1, "clear.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "edit.png")
        Me.ImageCollectionNew.Images.SetKeyName(3, "delete.png")
        Me.ImageCollectionNew.Images.SetKeyName(4, "save.png")
        Me.ImageCollectionNew.Images.SetKeyName(5, "cancel.png")
        Me.ImageCollectionNew.Images.SetKeyName(6, "privew.png")
        '
        'LayoutControlItemuid
        '
        Me.LayoutControlItemuid.CustomizationFormText = "LayoutControlItemuid"
        Me.LayoutControlItemuid.Location = New System.Drawing.Point(296, 50)
        Me.LayoutControlItemuid.Name = "LayoutControlItemuid"
        Me.LayoutControlItemuid.Size = New System.Drawing.Size(30, 23)
        Me.LayoutControlItemuid.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItemuid.TextVisible = False
        '
        'EmptySpaceItem7
        '
        Me.EmptySpaceItem7.AllowHotTrack = False
        Me.EmptySpaceItem7.CustomizationFormText = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Location = New System.Drawing.Point(0, 366)
        Me.EmptySpaceItem7.Name = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Size = New System.Drawing.Size(769, 44)
        Me.EmptySpaceItem7.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.CustomizationFormText = "Scheme :"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(213, 28)
        Me.LayoutControlItem14.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem14.Text = "Scheme :"
        Me.LayoutControlItem14.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(38, 18)
        Me.LayoutControlItem14.TextToControlDistance = 5
        '
        'lblsubbrokvaliddt
        '
        Me.lblsubbrokvaliddt.CustomizationFormText = "Valid Upto"
        Me.lblsubbrokvaliddt.Location = New System.Drawing.Point(0, 0)
        Me.lblsubbrokvaliddt.Name = "lblsubbrokvaliddt"
        Me.lblsubbrokvaliddt.Size = New System.Drawing.Size(880, 28)
        Me.lblsubbrokvaliddt.Text = "Valid Upto"
        Me.lblsubbrokvaliddt.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblsubbrokvaliddt.TextSize = New System.Drawing.Size(105, 18)
        Me.lblsubbrokvaliddt.TextToControlDistance = 5
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.CustomizationFormText = "ITR/IBR Details"
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 354)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup4.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(285, 230)
        '
        'LayoutControlGroup45
        '
        Me.LayoutControlGroup45.CustomizationFormText = "LayoutControlGroup45"
        Me.LayoutControlGroup45.Location = New System.Drawing.Point(0, 62)
        Me.LayoutControlGroup45.Name = "LayoutControlGroup45"
        Me.LayoutControlGroup45.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup45.Size = New System.Drawing.Size(255, 90)
        Me.LayoutControlGroup45.Text = "Brokerage Scheme"
        '
        'ImageCollection2
        '
        Me.ImageCollection2.ImageSize = New System.Drawing.Size(24, 20)
        Me.ImageCollection2.ImageStream = CType(resources.GetObject("ImageCollection2.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection2.Images.SetKeyName(0, "delete_16x16.gif")
        '
        'UsrJVDetails
        '
        Me.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.LayoutControl1)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "UsrJVDetails"
        Me.Size = New System.Drawing.Size(984, 546)
        CType(Me.Reporejdate.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Reporejdate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepChequeNumber, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepChequeDate.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepChequeDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepMICRCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwMicrCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repochkjrgchqbounce, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConJrgbankdetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwVelnedexBankDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepChequeAmount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroupfatca, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpjrgbankdetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpjrgdetails.ResumeLayout(False)
        Me.grpjrgdetails.PerformLayout()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        Me.PanelControl3.PerformLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConJVfirmexch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwJVfirmexch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repoldjvexch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboVelnedexFirmNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboVelnedexJVExchange.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboVelnedexJVSeries.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtJrgjvAmt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.geSchemeDescription.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwSchemeDescription, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mnoVelnedexJvNarration.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItemuid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblsubbrokvaliddt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup45, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents RepositoryItemchkutiSOAbyemail As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents EmptySpaceItem118 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem226 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents imgNORBENOAgentMaster As DevExpress.Utils.ImageCollection
    Friend WithEvents GridColumn320 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn303 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RadioGroup1 As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents LayoutControlItem364 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup13 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem365 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem366 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents RepositoryItemDateEdit11 As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents ctxtSpanChargeCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtCurDealerCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents Reporejdate As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents GridColumn46 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepChequeNumber As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents GridColumn47 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepChequeDate As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents GridColumn48 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepMICRCode As DevExpress.XtraEditors.Repository.RepositoryItemGridLookUpEdit
    Friend WithEvents grVwMicrCode As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn49 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NCHQBOUNCED As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Repochkjrgchqbounce As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grConJrgbankdetails As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwVelnedexBankDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn44 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn45 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepChequeAmount As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents GridView8 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlGroupfatca As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents tbPage As DevExpress.XtraLayout.TabbedControlGroup
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents grpjrgbankdetails As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents grpjrgdetails As System.Windows.Forms.GroupBox
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl88 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents StyleController As DevExpress.XtraEditors.StyleController
    Friend WithEvents grConJVfirmexch As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwJVfirmexch As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn170 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn171 As DevExpress.XtraGrid.Columns.GridColumn
    Public WithEvents GridColumn172 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Repoldjvexch As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents chkclearjvdetails As System.Windows.Forms.CheckBox
    Friend WithEvents LabelControl80 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cboVelnedexFirmNumber As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cboVelnedexJVExchange As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents cboVelnedexJVSeries As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents ntxtJrgjvAmt As DevExpress.XtraEditors.TextEdit
    Friend WithEvents geSchemeDescription As DevExpress.XtraEditors.GridLookUpEdit
    Friend WithEvents grVwSchemeDescription As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents CSCHEME As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents mnoVelnedexJvNarration As DevExpress.XtraEditors.MemoExEdit
    Friend WithEvents lblNarration As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblExchange As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblFirmCode As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblJVAmount As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblJVSeries As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl72 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents EmptySpaceItem1 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlGroup7 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents LayoutControlItemuid As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem7 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControlItem14 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblsubbrokvaliddt As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup4 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlGroup45 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents ImageCollection2 As DevExpress.Utils.ImageCollection
End Class
