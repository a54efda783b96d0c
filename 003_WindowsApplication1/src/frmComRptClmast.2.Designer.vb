<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmComRptClmast
    Inherits DevExpress.XtraEditors.XtraForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmComRptClmast))
        Me.pnlHeader = New DevExpress.XtraEditors.PanelControl()
        Me.lblToDate = New DevExpress.XtraEditors.LabelControl()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.lblFromDate = New DevExpress.XtraEditors.LabelControl()
        Me.ddpTo = New DevExpress.XtraEditors.DateEdit()
        Me.ddpFrom = New DevExpress.XtraEditors.DateEdit()
        Me.tabMain = New DevExpress.XtraTab.XtraTabControl()
        Me.TabLd = New DevExpress.XtraTab.XtraTabPage()
        Me.grconLdback = New DevExpress.XtraGrid.GridControl()
        Me.grVwLdBack = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CLDCONTROLCAPTION = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NLDSELECT = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepLDCheckEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.CLDCAPTION = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TabCDSL = New DevExpress.XtraTab.XtraTabPage()
        Me.grConCDSL = New DevExpress.XtraGrid.GridControl()
        Me.grVwCDSL = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CCDSLCONTROLCAPTION = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NCDSLSELECT = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepCDSLCheckEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.CCDSLCAPTION = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TabNSDL = New DevExpress.XtraTab.XtraTabPage()
        Me.grConNSDL = New DevExpress.XtraGrid.GridControl()
        Me.grVwNSDL = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CNSDLCONTROLCAPTION = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NNSDLSELECT = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepNSDLCheckEdit = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.CNSDLCAPTION = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.TabData = New DevExpress.XtraTab.XtraTabPage()
        Me.GrConAllDetails = New DevExpress.XtraGrid.GridControl()
        Me.GrVwAllDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.RepositoryItemCheckEdit4 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemComboBox4 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.ImageList = New DevExpress.Utils.ImageCollection(Me.components)
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.leSortOrder = New DevExpress.XtraEditors.LookUpEdit()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.lblSort = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHeader.SuspendLayout()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpTo.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpTo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpFrom.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpFrom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tabMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabMain.SuspendLayout()
        Me.TabLd.SuspendLayout()
        CType(Me.grconLdback, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwLdBack, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepLDCheckEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabCDSL.SuspendLayout()
        CType(Me.grConCDSL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwCDSL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepCDSLCheckEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabNSDL.SuspendLayout()
        CType(Me.grConNSDL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwNSDL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepNSDLCheckEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabData.SuspendLayout()
        CType(Me.GrConAllDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrVwAllDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.leSortOrder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlHeader
        '
        Me.pnlHeader.Controls.Add(Me.lblToDate)
        Me.pnlHeader.Controls.Add(Me.lblFromDate)
        Me.pnlHeader.Controls.Add(Me.ddpTo)
        Me.pnlHeader.Controls.Add(Me.ddpFrom)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 29)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(462, 51)
        Me.pnlHeader.TabIndex = 0
        '
        'lblToDate
        '
        Me.lblToDate.Location = New System.Drawing.Point(194, 17)
        Me.lblToDate.Name = "lblToDate"
        Me.lblToDate.Size = New System.Drawing.Size(24, 18)
        Me.lblToDate.StyleController = Me.stccLabelController
        Me.lblToDate.TabIndex = 3
        Me.lblToDate.Text = " To "
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'lblFromDate
        '
        Me.lblFromDate.Location = New System.Drawing.Point(15, 17)
        Me.lblFromDate.Name = "lblFromDate"
        Me.lblFromDate.Size = New System.Drawing.Size(69, 18)
        Me.lblFromDate.StyleController = Me.stccLabelController
        Me.lblFromDate.TabIndex = 2
        Me.lblFromDate.Text = "From Date"
        '
        'ddpTo
        '
        Me.ddpTo.EditValue = Nothing
        Me.ddpTo.EnterMoveNextControl = True
        Me.ddpTo.Location = New System.Drawing.Point(224, 16)
        Me.ddpTo.Name = "ddpTo"
        Me.ddpTo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpTo.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpTo.Properties.CalendarTimeProperties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F4)
        Me.ddpTo.Properties.CalendarTimeProperties.PopupBorderStyle = DevExpress.XtraEditors.Controls.PopupBorderStyles.Default
        Me.ddpTo.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpTo.Size = New System.Drawing.Size(99, 22)
        Me.ddpTo.TabIndex = 1
        '
        'ddpFrom
        '
        Me.ddpFrom.EditValue = Nothing
        Me.ddpFrom.EnterMoveNextControl = True
        Me.ddpFrom.Location = New System.Drawing.Point(90, 16)
        Me.ddpFrom.Name = "ddpFrom"
        Me.ddpFrom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpFrom.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpFrom.Properties.CalendarTimeProperties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F4)
        Me.ddpFrom.Properties.CalendarTimeProperties.PopupBorderStyle = DevExpress.XtraEditors.Controls.PopupBorderStyles.Default
        Me.ddpFrom.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpFrom.Size = New System.Drawing.Size(99, 22)
        Me.ddpFrom.TabIndex = 0
        '
        'tabMain
        '
        Me.tabMain.AppearancePage.Header.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabMain.AppearancePage.Header.Options.UseFont = True
        Me.tabMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabMain.Location = New System.Drawing.Point(2, 2)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedTabPage = Me.TabLd
        Me.tabMain.Size = New System.Drawing.Size(458, 431)
        Me.tabMain.TabIndex = 1
        Me.tabMain.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.TabLd, Me.TabCDSL, Me.TabNSDL, Me.TabData})
        '
        'TabLd
        '
        Me.TabLd.Controls.Add(Me.grconLdback)
        Me.TabLd.Name = "TabLd"
        Me.TabLd.Size = New System.Drawing.Size(452, 398)
        Me.TabLd.Text = "LD Back Office"
        '
        'grconLdback
        '
        Me.grconLdback.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grconLdback.Location = New System.Drawing.Point(0, 0)
        Me.grconLdback.MainView = Me.grVwLdBack
        Me.grconLdback.Name = "grconLdback"
        Me.grconLdback.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepLDCheckEdit})
        Me.grconLdback.Size = New System.Drawing.Size(452, 398)
        Me.grconLdback.TabIndex = 0
        Me.grconLdback.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwLdBack})
        '
        'grVwLdBack
        '
        Me.grVwLdBack.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CLDCONTROLCAPTION, Me.NLDSELECT, Me.CLDCAPTION})
        Me.grVwLdBack.GridControl = Me.grconLdback
        Me.grVwLdBack.Name = "grVwLdBack"
        Me.grVwLdBack.OptionsView.ShowAutoFilterRow = True
        Me.grVwLdBack.OptionsView.ShowGroupPanel = False
        '
        'CLDCONTROLCAPTION
        '
        Me.CLDCONTROLCAPTION.AppearanceHeader.Options.UseTextOptions = True
        Me.CLDCONTROLCAPTION.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CLDCONTROLCAPTION.Caption = "Table Name"
        Me.CLDCONTROLCAPTION.FieldName = "CLDCONTROLCAPTION"
        Me.CLDCONTROLCAPTION.Name = "CLDCONTROLCAPTION"
        Me.CLDCONTROLCAPTION.Visible = True
        Me.CLDCONTROLCAPTION.VisibleIndex = 0
        Me.CLDCONTROLCAPTION.Width = 300
        '
        'NLDSELECT
        '
        Me.NLDSELECT.AppearanceHeader.Options.UseTextOptions = True
        Me.NLDSELECT.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.NLDSELECT.Caption = "Select"
        Me.NLDSELECT.ColumnEdit = Me.RepLDCheckEdit
        Me.NLDSELECT.FieldName = "NLDSELECT"
        Me.NLDSELECT.Name = "NLDSELECT"
        Me.NLDSELECT.Visible = True
        Me.NLDSELECT.VisibleIndex = 1
        Me.NLDSELECT.Width = 69
        '
        'RepLDCheckEdit
        '
        Me.RepLDCheckEdit.AutoHeight = False
        Me.RepLDCheckEdit.Caption = "Check"
        Me.RepLDCheckEdit.Name = "RepLDCheckEdit"
        Me.RepLDCheckEdit.ValueChecked = CType(1, Decimal)
        Me.RepLDCheckEdit.ValueGrayed = CType(0, Decimal)
        Me.RepLDCheckEdit.ValueUnchecked = CType(0, Decimal)
        '
        'CLDCAPTION
        '
        Me.CLDCAPTION.Caption = "View Caption"
        Me.CLDCAPTION.FieldName = "CLDCAPTION"
        Me.CLDCAPTION.Name = "CLDCAPTION"
        Me.CLDCAPTION.OptionsColumn.AllowEdit = False
        Me.CLDCAPTION.Width = 115
        '
        'TabCDSL
        '
        Me.TabCDSL.Controls.Add(Me.grConCDSL)
        Me.TabCDSL.Name = "TabCDSL"
        Me.TabCDSL.Size = New System.Drawing.Size(452, 398)
        Me.TabCDSL.Text = "CDSL"
        '
        'grConCDSL
        '
        Me.grConCDSL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConCDSL.Location = New System.Drawing.Point(0, 0)
        Me.grConCDSL.MainView = Me.grVwCDSL
        Me.grConCDSL.Name = "grConCDSL"
        Me.grConCDSL.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepCDSLCheckEdit})
        Me.grConCDSL.Size = New System.Drawing.Size(452, 398)
        Me.grConCDSL.TabIndex = 1
        Me.grConCDSL.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwCDSL})
        '
        'grVwCDSL
        '
        Me.grVwCDSL.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CCDSLCONTROLCAPTION, Me.NCDSLSELECT, Me.CCDSLCAPTION})
        Me.grVwCDSL.GridControl = Me.grConCDSL
        Me.grVwCDSL.Name = "grVwCDSL"
        Me.grVwCDSL.OptionsView.ShowAutoFilterRow = True
        Me.grVwCDSL.OptionsView.ShowGroupPanel = False
        '
        'CCDSLCONTROLCAPTION
        '
        Me.CCDSLCONTROLCAPTION.AppearanceHeader.Options.UseTextOptions = True
        Me.CCDSLCONTROLCAPTION.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCDSLCONTROLCAPTION.Caption = "Table Name"
        Me.CCDSLCONTROLCAPTION.FieldName = "CCDSLCONTROLCAPTION"
        Me.CCDSLCONTROLCAPTION.Name = "CCDSLCONTROLCAPTION"
        Me.CCDSLCONTROLCAPTION.Visible = True
        Me.CCDSLCONTROLCAPTION.VisibleIndex = 0
        Me.CCDSLCONTROLCAPTION.Width = 300
        '
        'NCDSLSELECT
        '
        Me.NCDSLSELECT.AppearanceHeader.Options.UseTextOptions = True
        Me.NCDSLSELECT.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.NCDSLSELECT.Caption = "Select "
        Me.NCDSLSELECT.ColumnEdit = Me.RepCDSLCheckEdit
        Me.NCDSLSELECT.FieldName = "NCDSLSELECT"
        Me.NCDSLSELECT.Name = "NCDSLSELECT"
        Me.NCDSLSELECT.Visible = True
        Me.NCDSLSELECT.VisibleIndex = 1
        Me.NCDSLSELECT.Width = 69
        '
        'RepCDSLCheckEdit
        '
        Me.RepCDSLCheckEdit.AutoHeight = False
        Me.RepCDSLCheckEdit.Caption = "Check"
        Me.RepCDSLCheckEdit.Name = "RepCDSLCheckEdit"
        Me.RepCDSLCheckEdit.ValueChecked = CType(1, Decimal)
        Me.RepCDSLCheckEdit.ValueGrayed = CType(0, Decimal)
        Me.RepCDSLCheckEdit.ValueUnchecked = CType(0, Decimal)
        '
        'CCDSLCAPTION
        '
        Me.CCDSLCAPTION.Caption = "View Caption"
        Me.CCDSLCAPTION.FieldName = "CCDSLCAPTION"
        Me.CCDSLCAPTION.Name = "CCDSLCAPTION"
        Me.CCDSLCAPTION.OptionsColumn.AllowEdit = False
        Me.CCDSLCAPTION.Width = 115
        '
        'TabNSDL
        '
        Me.TabNSDL.Controls.Add(Me.grConNSDL)
        Me.TabNSDL.Name = "TabNSDL"
        Me.TabNSDL.Size = New System.Drawing.Size(452, 398)
        Me.TabNSDL.Text = "NSDL"
        '
        'grConNSDL
        '
        Me.grConNSDL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConNSDL.Location = New System.Drawing.Point(0, 0)
        Me.grConNSDL.MainView = Me.grVwNSDL
        Me.grConNSDL.Name = "grConNSDL"
        Me.grConNSDL.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepNSDLCheckEdit})
        Me.grConNSDL.Size = New System.Drawing.Size(452, 398)
        Me.grConNSDL.TabIndex = 2
        Me.grConNSDL.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwNSDL})
        '
        'grVwNSDL
        '
        Me.grVwNSDL.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CNSDLCONTROLCAPTION, Me.NNSDLSELECT, Me.CNSDLCAPTION})
        Me.grVwNSDL.GridControl = Me.grConNSDL
        Me.grVwNSDL.Name = "grVwNSDL"
        Me.grVwNSDL.OptionsView.ShowAutoFilterRow = True
        Me.grVwNSDL.OptionsView.ShowGroupPanel = False
        '
        'CNSDLCONTROLCAPTION
        '
        Me.CNSDLCONTROLCAPTION.AppearanceHeader.Options.UseTextOptions = True
        Me.CNSDLCONTROLCAPTION.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CNSDLCONTROLCAPTION.Caption = "Table Name"
        Me.CNSDLCONTROLCAPTION.FieldName = "CNSDLCONTROLCAPTION"
        Me.CNSDLCONTROLCAPTION.Name = "CNSDLCONTROLCAPTION"
        Me.CNSDLCONTROLCAPTION.Visible = True
        Me.CNSDLCONTROLCAPTION.VisibleIndex = 0
        Me.CNSDLCONTROLCAPTION.Width = 300
        '
        'NNSDLSELECT
        '
        Me.NNSDLSELECT.AppearanceHeader.Options.UseTextOptions = True
        Me.NNSDLSELECT.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.NNSDLSELECT.Caption = "Select"
        Me.NNSDLSELECT.ColumnEdit = Me.RepNSDLCheckEdit
        Me.NNSDLSELECT.FieldName = "NNSDLSELECT"
        Me.NNSDLSELECT.Name = "NNSDLSELECT"
        Me.NNSDLSELECT.Visible = True
        Me.NNSDLSELECT.VisibleIndex = 1
        Me.NNSDLSELECT.Width = 69
        '
        'RepNSDLCheckEdit
        '
        Me.RepNSDLCheckEdit.AutoHeight = False
        Me.RepNSDLCheckEdit.Caption = "Check"
        Me.RepNSDLCheckEdit.Name = "RepNSDLCheckEdit"
        Me.RepNSDLCheckEdit.ValueChecked = CType(1, Decimal)
        Me.RepNSDLCheckEdit.ValueGrayed = CType(0, Decimal)
        Me.RepNSDLCheckEdit.ValueUnchecked = CType(0, Decimal)
        '
        'CNSDLCAPTION
        '
        Me.CNSDLCAPTION.Caption = "View Caption"
        Me.CNSDLCAPTION.FieldName = "CNSDLCAPTION"
        Me.CNSDLCAPTION.Name = "CNSDLCAPTION"
        Me.CNSDLCAPTION.OptionsColumn.AllowEdit = False
        Me.CNSDLCAPTION.Width = 115
        '
        'TabData
        '
        Me.TabData.Controls.Add(Me.GrConAllDetails)
        Me.TabData.Name = "TabData"
        Me.TabData.Size = New System.Drawing.Size(452, 398)
        Me.TabData.Text = "View Details"
        '
        'GrConAllDetails
        '
        Me.GrConAllDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrConAllDetails.Location = New System.Drawing.Point(0, 0)
        Me.GrConAllDetails.MainView = Me.GrVwAllDetails
        Me.GrConAllDetails.Name = "GrConAllDetails"
        Me.GrConAllDetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit4, Me.RepositoryItemComboBox4})
        Me.GrConAllDetails.Size = New System.Drawing.Size(452, 398)
        Me.GrConAllDetails.TabIndex = 247
        Me.GrConAllDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GrVwAllDetails})
        '
        'GrVwAllDetails
        '
        Me.GrVwAllDetails.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GrVwAllDetails.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GrVwAllDetails.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.GrVwAllDetails.Appearance.ViewCaption.Options.UseTextOptions = True
        Me.GrVwAllDetails.Appearance.ViewCaption.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.GrVwAllDetails.ColumnPanelRowHeight = 50
        Me.GrVwAllDetails.GridControl = Me.GrConAllDetails
        Me.GrVwAllDetails.Name = "GrVwAllDetails"
        Me.GrVwAllDetails.OptionsMenu.EnableColumnMenu = False
        Me.GrVwAllDetails.OptionsSelection.MultiSelect = True
        Me.GrVwAllDetails.OptionsView.ColumnAutoWidth = False
        Me.GrVwAllDetails.OptionsView.ShowAutoFilterRow = True
        Me.GrVwAllDetails.OptionsView.ShowFooter = True
        Me.GrVwAllDetails.OptionsView.ShowGroupPanel = False
        '
        'RepositoryItemCheckEdit4
        '
        Me.RepositoryItemCheckEdit4.AutoHeight = False
        Me.RepositoryItemCheckEdit4.Caption = "Check"
        Me.RepositoryItemCheckEdit4.Name = "RepositoryItemCheckEdit4"
        Me.RepositoryItemCheckEdit4.ValueChecked = CType(1, Decimal)
        Me.RepositoryItemCheckEdit4.ValueGrayed = CType(0, Decimal)
        Me.RepositoryItemCheckEdit4.ValueUnchecked = CType(0, Decimal)
        '
        'RepositoryItemComboBox4
        '
        Me.RepositoryItemComboBox4.AutoHeight = False
        Me.RepositoryItemComboBox4.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox4.Items.AddRange(New Object() {"  ", "= ", "< ", "<=", "> ", ">=", "!="})
        Me.RepositoryItemComboBox4.Name = "RepositoryItemComboBox4"
        Me.RepositoryItemComboBox4.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'ImageList
        '
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageList.Images.SetKeyName(0, "LD_SEARCH.png")
        Me.ImageList.Images.SetKeyName(1, "LD_OK.png")
        Me.ImageList.Images.SetKeyName(2, "LD_EXIT.png")
        Me.ImageList.Images.SetKeyName(3, "LD_REFRESH.png")
        Me.ImageList.Images.SetKeyName(4, "LD_EXCEL.png")
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.leSortOrder)
        Me.PanelControl1.Controls.Add(Me.lblSort)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PanelControl1.Location = New System.Drawing.Point(0, 515)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(462, 37)
        Me.PanelControl1.TabIndex = 6
        '
        'leSortOrder
        '
        Me.leSortOrder.Location = New System.Drawing.Point(116, 7)
        Me.leSortOrder.Name = "leSortOrder"
        Me.leSortOrder.Properties.AutoHeight = False
        Me.leSortOrder.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leSortOrder.Properties.NullText = ""
        Me.leSortOrder.Size = New System.Drawing.Size(318, 24)
        Me.leSortOrder.StyleController = Me.stccTextController
        Me.leSortOrder.TabIndex = 2
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'lblSort
        '
        Me.lblSort.Location = New System.Drawing.Point(39, 10)
        Me.lblSort.Name = "lblSort"
        Me.lblSort.Size = New System.Drawing.Size(72, 18)
        Me.lblSort.StyleController = Me.stccLabelController
        Me.lblSort.TabIndex = 1
        Me.lblSort.Text = "Sort Order "
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.tabMain)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl2.Location = New System.Drawing.Point(0, 80)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(462, 435)
        Me.PanelControl2.TabIndex = 11
        '
        'brMainMenu
        '
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Images = Me.ImageCollectionNew
        Me.brMainMenu.MaxItemId = 0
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
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(462, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 552)
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(462, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 523)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(462, 29)
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 523)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "findcustomers_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("apply_16x16.png", "images/actions/apply_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/apply_16x16.png"), 1)
        Me.ImageCollectionNew.Images.SetKeyName(1, "apply_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "cancel_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("refresh_16x16.png", "images/actions/refresh_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/refresh_16x16.png"), 3)
        Me.ImageCollectionNew.Images.SetKeyName(3, "refresh_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(4, "sendxls_16x16.png")
        '
        'frmComRptClmast
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(462, 552)
        Me.Controls.Add(Me.PanelControl2)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmComRptClmast"
        Me.Text = "Report For Common Master"
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpTo.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpTo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpFrom.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpFrom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tabMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabMain.ResumeLayout(False)
        Me.TabLd.ResumeLayout(False)
        CType(Me.grconLdback, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwLdBack, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepLDCheckEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabCDSL.ResumeLayout(False)
        CType(Me.grConCDSL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwCDSL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepCDSLCheckEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabNSDL.ResumeLayout(False)
        CType(Me.grConNSDL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwNSDL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepNSDLCheckEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabData.ResumeLayout(False)
        CType(Me.GrConAllDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrVwAllDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.leSortOrder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
End Class
