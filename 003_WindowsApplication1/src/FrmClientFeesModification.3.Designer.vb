Partial Class FrmClientFeesModification
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmClientFeesModification))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.btnTransmitInLD = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.cTxtAccountType = New DevExpress.XtraEditors.TextEdit()
        Me.LDBarManager = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.GrConNSDLFeesDetails = New DevExpress.XtraGrid.GridControl()
        Me.grVwNSDLFeesDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repochknsdlfeedel = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GrConCDSLFeesDetails = New DevExpress.XtraGrid.GridControl()
        Me.grVwCDSLFeesDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repochkcdslfeedel = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemCheckEdit5 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.cTxtNSDLFeesDetails = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtCDSLFeesCode = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtClientName = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtClientCode = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.SplitterItem1 = New DevExpress.XtraLayout.SplitterItem()
        Me.LayoutControlGroup7 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup8 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.dnFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.imgReferenceMaster = New DevExpress.Utils.ImageCollection(Me.components)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.cTxtAccountType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LDBarManager, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrConNSDLFeesDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwNSDLFeesDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repochknsdlfeedel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrConCDSLFeesDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwCDSLFeesDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repochkcdslfeedel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtNSDLFeesDetails.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtCDSLFeesCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtClientName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtClientCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitterItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgReferenceMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.btnTransmitInLD)
        Me.LayoutControl1.Controls.Add(Me.LabelControl1)
        Me.LayoutControl1.Controls.Add(Me.cTxtAccountType)
        Me.LayoutControl1.Controls.Add(Me.GrConNSDLFeesDetails)
        Me.LayoutControl1.Controls.Add(Me.GrConCDSLFeesDetails)
        Me.LayoutControl1.Controls.Add(Me.LabelControl6)
        Me.LayoutControl1.Controls.Add(Me.LabelControl4)
        Me.LayoutControl1.Controls.Add(Me.LabelControl2)
        Me.LayoutControl1.Controls.Add(Me.cTxtNSDLFeesDetails)
        Me.LayoutControl1.Controls.Add(Me.cTxtCDSLFeesCode)
        Me.LayoutControl1.Controls.Add(Me.cTxtClientName)
        Me.LayoutControl1.Controls.Add(Me.cTxtClientCode)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 29)
        Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(619, 339, 250, 350)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(632, 431)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'btnTransmitInLD
        '
        Me.btnTransmitInLD.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTransmitInLD.Appearance.Options.UseFont = True
        Me.btnTransmitInLD.Location = New System.Drawing.Point(475, 71)
        Me.btnTransmitInLD.Name = "btnTransmitInLD"
        Me.btnTransmitInLD.Size = New System.Drawing.Size(152, 22)
        Me.btnTransmitInLD.StyleController = Me.LayoutControl1
        Me.btnTransmitInLD.TabIndex = 35
        Me.btnTransmitInLD.Text = "Transmit In LD"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl1.Location = New System.Drawing.Point(5, 71)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Padding = New System.Windows.Forms.Padding(7, 2, 0, 0)
        Me.LabelControl1.Size = New System.Drawing.Size(123, 16)
        Me.LabelControl1.StyleController = Me.LayoutControl1
        Me.LabelControl1.TabIndex = 34
        Me.LabelControl1.Text = "Account Type "
        '
        'cTxtAccountType
        '
        Me.cTxtAccountType.Location = New System.Drawing.Point(132, 71)
        Me.cTxtAccountType.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtAccountType.MenuManager = Me.LDBarManager
        Me.cTxtAccountType.Name = "cTxtAccountType"
        Me.cTxtAccountType.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtAccountType.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAccountType.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtAccountType.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtAccountType.Properties.Appearance.Options.UseFont = True
        Me.cTxtAccountType.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtAccountType.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtAccountType.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAccountType.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAccountType.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtAccountType.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtAccountType.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtAccountType.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtAccountType.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAccountType.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtAccountType.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtAccountType.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtAccountType.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtAccountType.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtAccountType.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtAccountType.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtAccountType.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtAccountType.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtAccountType.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtAccountType.Size = New System.Drawing.Size(276, 20)
        Me.cTxtAccountType.StyleController = Me.LayoutControl1
        Me.cTxtAccountType.TabIndex = 33
        '
        'LDBarManager
        '
        Me.LDBarManager.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.LDBarManager.DockControls.Add(Me.barDockControlTop)
        Me.LDBarManager.DockControls.Add(Me.barDockControlBottom)
        Me.LDBarManager.DockControls.Add(Me.barDockControlLeft)
        Me.LDBarManager.DockControls.Add(Me.barDockControlRight)
        Me.LDBarManager.Form = Me
        Me.LDBarManager.HideBarsWhenMerging = False
        Me.LDBarManager.Images = Me.ImageCollectionNew
        Me.LDBarManager.MaxItemId = 0
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.BarAppearance.Normal.Options.UseFont = True
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.MultiLine = True
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Tools"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(632, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 460)
        Me.barDockControlBottom.Size = New System.Drawing.Size(632, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 431)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(632, 29)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 431)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "edit_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(1, "saveall_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "findcustomers_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(3, "viewonweb_16x16.png")
        Me.ImageCollectionNew.InsertImage(My.Resources.Resources.LD_SEARCH, "LD_SEARCH", GetType(My.Resources.Resources), 4)
        Me.ImageCollectionNew.Images.SetKeyName(4, "LD_SEARCH")
        Me.ImageCollectionNew.Images.SetKeyName(5, "cancel_16x16.png")
        '
        'GrConNSDLFeesDetails
        '
        Me.GrConNSDLFeesDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GrConNSDLFeesDetails.Location = New System.Drawing.Point(8, 263)
        Me.GrConNSDLFeesDetails.MainView = Me.grVwNSDLFeesDetails
        Me.GrConNSDLFeesDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GrConNSDLFeesDetails.MenuManager = Me.LDBarManager
        Me.GrConNSDLFeesDetails.Name = "GrConNSDLFeesDetails"
        Me.GrConNSDLFeesDetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repochknsdlfeedel})
        Me.GrConNSDLFeesDetails.Size = New System.Drawing.Size(616, 160)
        Me.GrConNSDLFeesDetails.TabIndex = 32
        Me.GrConNSDLFeesDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwNSDLFeesDetails})
        '
        'grVwNSDLFeesDetails
        '
        Me.grVwNSDLFeesDetails.Appearance.HeaderPanel.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grVwNSDLFeesDetails.Appearance.HeaderPanel.Options.UseFont = True
        Me.grVwNSDLFeesDetails.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn13, Me.GridColumn14, Me.GridColumn15, Me.GridColumn16})
        Me.grVwNSDLFeesDetails.GridControl = Me.GrConNSDLFeesDetails
        Me.grVwNSDLFeesDetails.Name = "grVwNSDLFeesDetails"
        Me.grVwNSDLFeesDetails.OptionsBehavior.Editable = False
        Me.grVwNSDLFeesDetails.OptionsCustomization.AllowSort = False
        Me.grVwNSDLFeesDetails.OptionsSelection.MultiSelect = True
        Me.grVwNSDLFeesDetails.OptionsView.ShowGroupPanel = False
        '
        'GridColumn13
        '
        Me.GridColumn13.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn13.AppearanceCell.Options.UseFont = True
        Me.GridColumn13.Caption = "Fees Code"
        Me.GridColumn13.FieldName = "CFEESMAINCODE"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 0
        '
        'GridColumn14
        '
        Me.GridColumn14.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn14.AppearanceCell.Options.UseFont = True
        Me.GridColumn14.Caption = "From Date"
        Me.GridColumn14.FieldName = "DFROMDATE"
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.OptionsColumn.AllowEdit = False
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 1
        '
        'GridColumn15
        '
        Me.GridColumn15.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn15.AppearanceCell.Options.UseFont = True
        Me.GridColumn15.Caption = "To Date"
        Me.GridColumn15.FieldName = "DTODATE"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 2
        '
        'GridColumn16
        '
        Me.GridColumn16.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn16.AppearanceCell.Options.UseFont = True
        Me.GridColumn16.Caption = "Delete"
        Me.GridColumn16.ColumnEdit = Me.repochknsdlfeedel
        Me.GridColumn16.FieldName = "Delete"
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 3
        '
        'repochknsdlfeedel
        '
        Me.repochknsdlfeedel.AutoHeight = False
        Me.repochknsdlfeedel.Caption = "Check"
        Me.repochknsdlfeedel.Name = "repochknsdlfeedel"
        '
        'GrConCDSLFeesDetails
        '
        Me.GrConCDSLFeesDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GrConCDSLFeesDetails.Location = New System.Drawing.Point(8, 118)
        Me.GrConCDSLFeesDetails.MainView = Me.grVwCDSLFeesDetails
        Me.GrConCDSLFeesDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GrConCDSLFeesDetails.MenuManager = Me.LDBarManager
        Me.GrConCDSLFeesDetails.Name = "GrConCDSLFeesDetails"
        Me.GrConCDSLFeesDetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repochkcdslfeedel, Me.RepositoryItemCheckEdit5})
        Me.GrConCDSLFeesDetails.Size = New System.Drawing.Size(616, 112)
        Me.GrConCDSLFeesDetails.TabIndex = 31
        Me.GrConCDSLFeesDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwCDSLFeesDetails})
        '
        'grVwCDSLFeesDetails
        '
        Me.grVwCDSLFeesDetails.Appearance.HeaderPanel.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grVwCDSLFeesDetails.Appearance.HeaderPanel.Options.UseFont = True
        Me.grVwCDSLFeesDetails.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn9, Me.GridColumn10, Me.GridColumn11, Me.GridColumn12})
        Me.grVwCDSLFeesDetails.GridControl = Me.GrConCDSLFeesDetails
        Me.grVwCDSLFeesDetails.Name = "grVwCDSLFeesDetails"
        Me.grVwCDSLFeesDetails.OptionsBehavior.Editable = False
        Me.grVwCDSLFeesDetails.OptionsCustomization.AllowSort = False
        Me.grVwCDSLFeesDetails.OptionsSelection.MultiSelect = True
        Me.grVwCDSLFeesDetails.OptionsView.ShowGroupPanel = False
        '
        'GridColumn9
        '
        Me.GridColumn9.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn9.AppearanceCell.Options.UseFont = True
        Me.GridColumn9.Caption = "Fees Code"
        Me.GridColumn9.FieldName = "Fees Code"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 0
        '
        'GridColumn10
        '
        Me.GridColumn10.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn10.AppearanceCell.Options.UseFont = True
        Me.GridColumn10.Caption = "From Date"
        Me.GridColumn10.FieldName = "From Date"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.OptionsColumn.AllowEdit = False
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 1
        '
        'GridColumn11
        '
        Me.GridColumn11.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn11.AppearanceCell.Options.UseFont = True
        Me.GridColumn11.Caption = "To Date"
        Me.GridColumn11.FieldName = "To Date"
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 2
        '
        'GridColumn12
        '
        Me.GridColumn12.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn12.AppearanceCell.Options.UseFont = True
        Me.GridColumn12.Caption = "Delete"
        Me.GridColumn12.ColumnEdit = Me.repochkcdslfeedel
        Me.GridColumn12.FieldName = "Delete"
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 3
        '
        'repochkcdslfeedel
        '
        Me.repochkcdslfeedel.AutoHeight = False
        Me.repochkcdslfeedel.Caption = "Check"
        Me.repochkcdslfeedel.Name = "repochkcdslfeedel"
        '
        'RepositoryItemCheckEdit5
        '
        Me.RepositoryItemCheckEdit5.AutoHeight = False
        Me.RepositoryItemCheckEdit5.Caption = "Check"
        Me.RepositoryItemCheckEdit5.Name = "RepositoryItemCheckEdit5"
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl6.Location = New System.Drawing.Point(5, 23)
        Me.LabelControl6.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Padding = New System.Windows.Forms.Padding(7, 2, 0, 0)
        Me.LabelControl6.Size = New System.Drawing.Size(123, 16)
        Me.LabelControl6.StyleController = Me.LayoutControl1
        Me.LabelControl6.TabIndex = 29
        Me.LabelControl6.Text = "Client Code"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl4.Location = New System.Drawing.Point(285, 47)
        Me.LabelControl4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.LabelControl4.Size = New System.Drawing.Size(121, 16)
        Me.LabelControl4.StyleController = Me.LayoutControl1
        Me.LabelControl4.TabIndex = 27
        Me.LabelControl4.Text = "  NSDL Fees Code"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.Horizontal
        Me.LabelControl2.Location = New System.Drawing.Point(5, 47)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Padding = New System.Windows.Forms.Padding(7, 2, 0, 0)
        Me.LabelControl2.Size = New System.Drawing.Size(123, 16)
        Me.LabelControl2.StyleController = Me.LayoutControl1
        Me.LabelControl2.TabIndex = 25
        Me.LabelControl2.Text = "CDSL Fees Code"
        '
        'cTxtNSDLFeesDetails
        '
        Me.cTxtNSDLFeesDetails.Location = New System.Drawing.Point(410, 47)
        Me.cTxtNSDLFeesDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtNSDLFeesDetails.MenuManager = Me.LDBarManager
        Me.cTxtNSDLFeesDetails.Name = "cTxtNSDLFeesDetails"
        Me.cTxtNSDLFeesDetails.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtNSDLFeesDetails.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtNSDLFeesDetails.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtNSDLFeesDetails.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtNSDLFeesDetails.Properties.Appearance.Options.UseFont = True
        Me.cTxtNSDLFeesDetails.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtNSDLFeesDetails.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtNSDLFeesDetails.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtNSDLFeesDetails.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtNSDLFeesDetails.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtNSDLFeesDetails.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtNSDLFeesDetails.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtNSDLFeesDetails.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtNSDLFeesDetails.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtNSDLFeesDetails.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtNSDLFeesDetails.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtNSDLFeesDetails.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtNSDLFeesDetails.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtNSDLFeesDetails.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtNSDLFeesDetails.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtNSDLFeesDetails.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtNSDLFeesDetails.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtNSDLFeesDetails.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtNSDLFeesDetails.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtNSDLFeesDetails.Size = New System.Drawing.Size(217, 20)
        Me.cTxtNSDLFeesDetails.StyleController = Me.LayoutControl1
        Me.cTxtNSDLFeesDetails.TabIndex = 23
        '
        'cTxtCDSLFeesCode
        '
        Me.cTxtCDSLFeesCode.Location = New System.Drawing.Point(132, 47)
        Me.cTxtCDSLFeesCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtCDSLFeesCode.MenuManager = Me.LDBarManager
        Me.cTxtCDSLFeesCode.Name = "cTxtCDSLFeesCode"
        Me.cTxtCDSLFeesCode.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtCDSLFeesCode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtCDSLFeesCode.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtCDSLFeesCode.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtCDSLFeesCode.Properties.Appearance.Options.UseFont = True
        Me.cTxtCDSLFeesCode.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtCDSLFeesCode.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtCDSLFeesCode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtCDSLFeesCode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtCDSLFeesCode.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtCDSLFeesCode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtCDSLFeesCode.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtCDSLFeesCode.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtCDSLFeesCode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtCDSLFeesCode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtCDSLFeesCode.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtCDSLFeesCode.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtCDSLFeesCode.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtCDSLFeesCode.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtCDSLFeesCode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtCDSLFeesCode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtCDSLFeesCode.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtCDSLFeesCode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtCDSLFeesCode.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtCDSLFeesCode.Size = New System.Drawing.Size(149, 20)
        Me.cTxtCDSLFeesCode.StyleController = Me.LayoutControl1
        Me.cTxtCDSLFeesCode.TabIndex = 22
        '
        'cTxtClientName
        '
        Me.cTxtClientName.Location = New System.Drawing.Point(285, 23)
        Me.cTxtClientName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtClientName.MenuManager = Me.LDBarManager
        Me.cTxtClientName.Name = "cTxtClientName"
        Me.cTxtClientName.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtClientName.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtClientName.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtClientName.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtClientName.Properties.Appearance.Options.UseFont = True
        Me.cTxtClientName.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtClientName.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtClientName.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtClientName.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtClientName.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtClientName.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtClientName.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtClientName.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtClientName.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtClientName.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtClientName.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtClientName.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtClientName.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtClientName.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtClientName.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtClientName.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtClientName.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtClientName.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtClientName.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtClientName.Size = New System.Drawing.Size(342, 20)
        Me.cTxtClientName.StyleController = Me.LayoutControl1
        Me.cTxtClientName.TabIndex = 21
        '
        'cTxtClientCode
        '
        Me.cTxtClientCode.Location = New System.Drawing.Point(132, 23)
        Me.cTxtClientCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtClientCode.MenuManager = Me.LDBarManager
        Me.cTxtClientCode.Name = "cTxtClientCode"
        Me.cTxtClientCode.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cTxtClientCode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtClientCode.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cTxtClientCode.Properties.Appearance.Options.UseBackColor = True
        Me.cTxtClientCode.Properties.Appearance.Options.UseFont = True
        Me.cTxtClientCode.Properties.Appearance.Options.UseForeColor = True
        Me.cTxtClientCode.Properties.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.cTxtClientCode.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtClientCode.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.cTxtClientCode.Properties.AppearanceDisabled.Options.UseBackColor = True
        Me.cTxtClientCode.Properties.AppearanceDisabled.Options.UseFont = True
        Me.cTxtClientCode.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.cTxtClientCode.Properties.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.cTxtClientCode.Properties.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtClientCode.Properties.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.cTxtClientCode.Properties.AppearanceFocused.Options.UseBackColor = True
        Me.cTxtClientCode.Properties.AppearanceFocused.Options.UseFont = True
        Me.cTxtClientCode.Properties.AppearanceFocused.Options.UseForeColor = True
        Me.cTxtClientCode.Properties.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.cTxtClientCode.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtClientCode.Properties.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.cTxtClientCode.Properties.AppearanceReadOnly.Options.UseBackColor = True
        Me.cTxtClientCode.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.cTxtClientCode.Properties.AppearanceReadOnly.Options.UseForeColor = True
        Me.cTxtClientCode.Size = New System.Drawing.Size(149, 20)
        Me.cTxtClientCode.StyleController = Me.LayoutControl1
        Me.cTxtClientCode.TabIndex = 20
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup4})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(632, 431)
        Me.LayoutControlGroup1.Text = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup4.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup4.CustomizationFormText = "Fees Details"
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem6, Me.LayoutControlItem10, Me.LayoutControlItem11, Me.LayoutControlItem13, Me.LayoutControlItem2, Me.LayoutControlItem4, Me.LayoutControlItem8, Me.SplitterItem1, Me.LayoutControlGroup7, Me.LayoutControlGroup8, Me.LayoutControlItem1, Me.LayoutControlItem3, Me.EmptySpaceItem2, Me.LayoutControlItem5})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(632, 431)
        Me.LayoutControlGroup4.Text = "Fees Details"
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.cTxtClientCode
        Me.LayoutControlItem6.CustomizationFormText = "LayoutControlItem6"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(127, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(153, 24)
        Me.LayoutControlItem6.Text = "LayoutControlItem6"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.cTxtClientName
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(280, 0)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(346, 24)
        Me.LayoutControlItem10.Text = "LayoutControlItem10"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextToControlDistance = 0
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.cTxtCDSLFeesCode
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(127, 24)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(153, 24)
        Me.LayoutControlItem11.Text = "LayoutControlItem11"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextToControlDistance = 0
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.cTxtNSDLFeesDetails
        Me.LayoutControlItem13.CustomizationFormText = "LayoutControlItem13"
        Me.LayoutControlItem13.Location = New System.Drawing.Point(405, 24)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(221, 24)
        Me.LayoutControlItem13.Text = "LayoutControlItem13"
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextToControlDistance = 0
        Me.LayoutControlItem13.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.LabelControl2
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(127, 24)
        Me.LayoutControlItem2.Text = "LayoutControlItem2"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.LabelControl4
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(280, 24)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(125, 24)
        Me.LayoutControlItem4.Text = "LayoutControlItem4"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.LabelControl6
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(127, 24)
        Me.LayoutControlItem8.Text = "LayoutControlItem8"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'SplitterItem1
        '
        Me.SplitterItem1.AllowHotTrack = True
        Me.SplitterItem1.CustomizationFormText = "SplitterItem1"
        Me.SplitterItem1.Location = New System.Drawing.Point(0, 214)
        Me.SplitterItem1.Name = "SplitterItem1"
        Me.SplitterItem1.Size = New System.Drawing.Size(626, 5)
        '
        'LayoutControlGroup7
        '
        Me.LayoutControlGroup7.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup7.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup7.AppearanceGroup.Options.UseTextOptions = True
        Me.LayoutControlGroup7.AppearanceGroup.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LayoutControlGroup7.CustomizationFormText = "CDSL Fees Details"
        Me.LayoutControlGroup7.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem7})
        Me.LayoutControlGroup7.Location = New System.Drawing.Point(0, 74)
        Me.LayoutControlGroup7.Name = "LayoutControlGroup7"
        Me.LayoutControlGroup7.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup7.Size = New System.Drawing.Size(626, 140)
        Me.LayoutControlGroup7.Text = "CDSL Fees Details"
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.GrConCDSLFeesDetails
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(620, 116)
        Me.LayoutControlItem7.Text = "LayoutControlItem7"
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlGroup8
        '
        Me.LayoutControlGroup8.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup8.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup8.AppearanceGroup.Options.UseTextOptions = True
        Me.LayoutControlGroup8.AppearanceGroup.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LayoutControlGroup8.CustomizationFormText = "LayoutControlGroup8"
        Me.LayoutControlGroup8.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem9})
        Me.LayoutControlGroup8.Location = New System.Drawing.Point(0, 219)
        Me.LayoutControlGroup8.Name = "LayoutControlGroup8"
        Me.LayoutControlGroup8.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.LayoutControlGroup8.Size = New System.Drawing.Size(626, 188)
        Me.LayoutControlGroup8.Text = "NSDL Fees Details"
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.GrConNSDLFeesDetails
        Me.LayoutControlItem9.CustomizationFormText = "LayoutControlItem9"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(620, 164)
        Me.LayoutControlItem9.Text = "LayoutControlItem9"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextToControlDistance = 0
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.cTxtAccountType
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(127, 48)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(280, 26)
        Me.LayoutControlItem1.Text = "LayoutControlItem1"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.LabelControl1
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem3"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(127, 26)
        Me.LayoutControlItem3.Text = "LayoutControlItem3"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(407, 48)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(63, 26)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.btnTransmitInLD
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(470, 48)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(156, 26)
        Me.LayoutControlItem5.Text = "LayoutControlItem5"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'dnFillDisplay
        '
        Me.dnFillDisplay.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dnFillDisplay.Appearance.Options.UseFont = True
        Me.dnFillDisplay.Buttons.Append.Visible = False
        Me.dnFillDisplay.Buttons.CancelEdit.Visible = False
        Me.dnFillDisplay.Buttons.EndEdit.Visible = False
        Me.dnFillDisplay.Buttons.NextPage.Visible = False
        Me.dnFillDisplay.Buttons.PrevPage.Visible = False
        Me.dnFillDisplay.Buttons.Remove.Visible = False
        Me.dnFillDisplay.Location = New System.Drawing.Point(424, 1)
        Me.dnFillDisplay.Name = "dnFillDisplay"
        Me.dnFillDisplay.Size = New System.Drawing.Size(205, 26)
        Me.dnFillDisplay.TabIndex = 11
        Me.dnFillDisplay.Text = "DataNavigator1"
        Me.dnFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.End
        '
        'imgReferenceMaster
        '
        Me.imgReferenceMaster.ImageStream = CType(resources.GetObject("imgReferenceMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgReferenceMaster.Images.SetKeyName(0, "ADD.png")
        Me.imgReferenceMaster.Images.SetKeyName(1, "EDIT.png")
        Me.imgReferenceMaster.Images.SetKeyName(2, "DELETE.png")
        Me.imgReferenceMaster.Images.SetKeyName(3, "SAVE.png")
        Me.imgReferenceMaster.Images.SetKeyName(4, "LD_EXCEL.png")
        Me.imgReferenceMaster.Images.SetKeyName(5, "SEARCH.png")
        Me.imgReferenceMaster.Images.SetKeyName(6, "LD_Browse.png")
        Me.imgReferenceMaster.Images.SetKeyName(7, "NEW EXIT 24-1.png")
        '
        'FrmClientFeesModification
        '
        Me.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(632, 460)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.dnFillDisplay)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MaximizeBox = False
        Me.Name = "FrmClientFeesModification"
        Me.Text = "Client Fees Modification"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.cTxtAccountType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LDBarManager, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrConNSDLFeesDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwNSDLFeesDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repochknsdlfeedel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrConCDSLFeesDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwCDSLFeesDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repochkcdslfeedel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtNSDLFeesDetails.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtCDSLFeesCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtClientName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtClientCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitterItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgReferenceMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Private WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Private components As System.ComponentModel.IContainer
End Class
