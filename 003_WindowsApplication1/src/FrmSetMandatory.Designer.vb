<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSetMandatory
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
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSetMandatory))
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.imgReInitializeBatch = New DevExpress.Utils.ImageCollection(Me.components)
        Me.imgSetMandatoryFld = New DevExpress.Utils.ImageCollection(Me.components)
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage
        Me.nchkLDSelectAll = New DevExpress.XtraEditors.CheckEdit
        Me.stccCheckController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.grConLDBackOffice = New DevExpress.XtraGrid.GridControl
        Me.grVwLDBackOffice = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.CLDCAPTION = New DevExpress.XtraGrid.Columns.GridColumn
        Me.NLDMANDATORY = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage
        Me.nchkCDSLSelectAll = New DevExpress.XtraEditors.CheckEdit
        Me.grConLDCDSL = New DevExpress.XtraGrid.GridControl
        Me.grVwLDCDSL = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.CCDSLCAPTION = New DevExpress.XtraGrid.Columns.GridColumn
        Me.NCDSLMANDATORY = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemCheckEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.XtraTabPage3 = New DevExpress.XtraTab.XtraTabPage
        Me.nchkNSDLSelectAll = New DevExpress.XtraEditors.CheckEdit
        Me.grConLDNSDL = New DevExpress.XtraGrid.GridControl
        Me.grVwLDNSDL = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.CNSDLCAPTION = New DevExpress.XtraGrid.Columns.GridColumn
        Me.NNSDLMANDATORY = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemCheckEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.pnlSetMandatory = New DevExpress.XtraEditors.PanelControl
        Me.hleExit = New DevExpress.XtraEditors.HyperLinkEdit
        Me.hleSave = New DevExpress.XtraEditors.HyperLinkEdit
        Me.hleRefresh = New DevExpress.XtraEditors.HyperLinkEdit
        Me.hleExcel = New DevExpress.XtraEditors.HyperLinkEdit
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgReInitializeBatch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgSetMandatoryFld, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.XtraTabPage1.SuspendLayout()
        CType(Me.nchkLDSelectAll.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccCheckController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConLDBackOffice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwLDBackOffice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage2.SuspendLayout()
        CType(Me.nchkCDSLSelectAll.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConLDCDSL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwLDCDSL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage3.SuspendLayout()
        CType(Me.nchkNSDLSelectAll.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConLDNSDL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwLDNSDL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlSetMandatory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSetMandatory.SuspendLayout()
        CType(Me.hleExit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.hleSave.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.hleRefresh.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.hleExcel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'DxValidationProvider
        '
        Me.DxValidationProvider.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Auto
        '
        'DxErrorProvider
        '
        Me.DxErrorProvider.ContainerControl = Me
        '
        'imgReInitializeBatch
        '
        Me.imgReInitializeBatch.ImageStream = CType(resources.GetObject("imgReInitializeBatch.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgReInitializeBatch.Images.SetKeyName(0, "Clear.ico")
        Me.imgReInitializeBatch.Images.SetKeyName(1, "Refresh.ico")
        Me.imgReInitializeBatch.Images.SetKeyName(2, "Save.ico")
        Me.imgReInitializeBatch.Images.SetKeyName(3, "Excel.ICO")
        '
        'imgSetMandatoryFld
        '
        Me.imgSetMandatoryFld.ImageStream = CType(resources.GetObject("imgSetMandatoryFld.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgSetMandatoryFld.Images.SetKeyName(0, "Clear.ico")
        Me.imgSetMandatoryFld.Images.SetKeyName(1, "Refresh.ico")
        Me.imgSetMandatoryFld.Images.SetKeyName(2, "Save.ico")
        Me.imgSetMandatoryFld.Images.SetKeyName(3, "Excel.ICO")
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XtraTabControl1.Appearance.Options.UseFont = True
        Me.XtraTabControl1.Location = New System.Drawing.Point(2, 39)
        Me.XtraTabControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPage1
        Me.XtraTabControl1.Size = New System.Drawing.Size(520, 336)
        Me.XtraTabControl1.TabIndex = 3
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1, Me.XtraTabPage2, Me.XtraTabPage3})
        '
        'XtraTabPage1
        '
        Me.XtraTabPage1.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XtraTabPage1.Appearance.Header.Options.UseFont = True
        Me.XtraTabPage1.Controls.Add(Me.nchkLDSelectAll)
        Me.XtraTabPage1.Controls.Add(Me.grConLDBackOffice)
        Me.XtraTabPage1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.Size = New System.Drawing.Size(514, 308)
        Me.XtraTabPage1.Text = "&1. Backoffice Fields"
        '
        'nchkLDSelectAll
        '
        Me.nchkLDSelectAll.Location = New System.Drawing.Point(351, 2)
        Me.nchkLDSelectAll.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.nchkLDSelectAll.Name = "nchkLDSelectAll"
        Me.nchkLDSelectAll.Properties.Caption = "Select All"
        Me.nchkLDSelectAll.Size = New System.Drawing.Size(88, 19)
        Me.nchkLDSelectAll.StyleController = Me.stccCheckController
        Me.nchkLDSelectAll.TabIndex = 3
        '
        'stccCheckController
        '
        Me.stccCheckController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.Appearance.Options.UseFont = True
        Me.stccCheckController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.AppearanceDisabled.Options.UseFont = True
        Me.stccCheckController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.stccCheckController.AppearanceDropDown.Options.UseFont = True
        Me.stccCheckController.AppearanceDropDown.Options.UseForeColor = True
        Me.stccCheckController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.stccCheckController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccCheckController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stccCheckController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.AppearanceFocused.ForeColor = System.Drawing.Color.Blue
        Me.stccCheckController.AppearanceFocused.Options.UseFont = True
        Me.stccCheckController.AppearanceFocused.Options.UseForeColor = True
        Me.stccCheckController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccCheckController.AppearanceReadOnly.Options.UseFont = True
        Me.stccCheckController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'grConLDBackOffice
        '
        Me.grConLDBackOffice.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConLDBackOffice.Location = New System.Drawing.Point(0, 21)
        Me.grConLDBackOffice.MainView = Me.grVwLDBackOffice
        Me.grConLDBackOffice.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConLDBackOffice.Name = "grConLDBackOffice"
        Me.grConLDBackOffice.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1})
        Me.grConLDBackOffice.Size = New System.Drawing.Size(514, 284)
        Me.grConLDBackOffice.TabIndex = 12
        Me.grConLDBackOffice.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwLDBackOffice})
        '
        'grVwLDBackOffice
        '
        Me.grVwLDBackOffice.AppearancePrint.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grVwLDBackOffice.AppearancePrint.HeaderPanel.Options.UseFont = True
        Me.grVwLDBackOffice.ColumnPanelRowHeight = 20
        Me.grVwLDBackOffice.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CLDCAPTION, Me.NLDMANDATORY})
        Me.grVwLDBackOffice.CustomizationFormBounds = New System.Drawing.Rectangle(807, 419, 208, 195)
        Me.grVwLDBackOffice.GridControl = Me.grConLDBackOffice
        Me.grVwLDBackOffice.Name = "grVwLDBackOffice"
        Me.grVwLDBackOffice.OptionsCustomization.AllowColumnMoving = False
        Me.grVwLDBackOffice.OptionsCustomization.AllowGroup = False
        Me.grVwLDBackOffice.OptionsMenu.EnableColumnMenu = False
        Me.grVwLDBackOffice.OptionsView.ShowAutoFilterRow = True
        Me.grVwLDBackOffice.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grVwLDBackOffice.OptionsView.ShowGroupPanel = False
        '
        'CLDCAPTION
        '
        Me.CLDCAPTION.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CLDCAPTION.AppearanceCell.Options.UseFont = True
        Me.CLDCAPTION.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CLDCAPTION.AppearanceHeader.Options.UseFont = True
        Me.CLDCAPTION.AppearanceHeader.Options.UseTextOptions = True
        Me.CLDCAPTION.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CLDCAPTION.Caption = "CAPTION"
        Me.CLDCAPTION.FieldName = "CCONTROLCAPTION"
        Me.CLDCAPTION.Name = "CLDCAPTION"
        Me.CLDCAPTION.Visible = True
        Me.CLDCAPTION.VisibleIndex = 0
        Me.CLDCAPTION.Width = 377
        '
        'NLDMANDATORY
        '
        Me.NLDMANDATORY.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NLDMANDATORY.AppearanceCell.Options.UseFont = True
        Me.NLDMANDATORY.AppearanceCell.Options.UseTextOptions = True
        Me.NLDMANDATORY.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.NLDMANDATORY.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NLDMANDATORY.AppearanceHeader.Options.UseFont = True
        Me.NLDMANDATORY.AppearanceHeader.Options.UseTextOptions = True
        Me.NLDMANDATORY.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.NLDMANDATORY.Caption = "M A N D A T O R Y"
        Me.NLDMANDATORY.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.NLDMANDATORY.FieldName = "NMANDATORY"
        Me.NLDMANDATORY.Name = "NLDMANDATORY"
        Me.NLDMANDATORY.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
        Me.NLDMANDATORY.OptionsFilter.AllowFilter = False
        Me.NLDMANDATORY.Visible = True
        Me.NLDMANDATORY.VisibleIndex = 1
        Me.NLDMANDATORY.Width = 118
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Caption = ""
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        Me.RepositoryItemCheckEdit1.ValueChecked = "Y"
        Me.RepositoryItemCheckEdit1.ValueGrayed = "N"
        Me.RepositoryItemCheckEdit1.ValueUnchecked = "N"
        '
        'XtraTabPage2
        '
        Me.XtraTabPage2.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XtraTabPage2.Appearance.Header.Options.UseFont = True
        Me.XtraTabPage2.Controls.Add(Me.nchkCDSLSelectAll)
        Me.XtraTabPage2.Controls.Add(Me.grConLDCDSL)
        Me.XtraTabPage2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.XtraTabPage2.Name = "XtraTabPage2"
        Me.XtraTabPage2.Size = New System.Drawing.Size(514, 308)
        Me.XtraTabPage2.Text = "&2. CDSL POA Fields"
        '
        'nchkCDSLSelectAll
        '
        Me.nchkCDSLSelectAll.Location = New System.Drawing.Point(351, 2)
        Me.nchkCDSLSelectAll.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.nchkCDSLSelectAll.Name = "nchkCDSLSelectAll"
        Me.nchkCDSLSelectAll.Properties.Caption = "Select All"
        Me.nchkCDSLSelectAll.Size = New System.Drawing.Size(88, 19)
        Me.nchkCDSLSelectAll.StyleController = Me.stccCheckController
        Me.nchkCDSLSelectAll.TabIndex = 17
        '
        'grConLDCDSL
        '
        Me.grConLDCDSL.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConLDCDSL.Location = New System.Drawing.Point(3, 22)
        Me.grConLDCDSL.MainView = Me.grVwLDCDSL
        Me.grConLDCDSL.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConLDCDSL.Name = "grConLDCDSL"
        Me.grConLDCDSL.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit2})
        Me.grConLDCDSL.Size = New System.Drawing.Size(516, 284)
        Me.grConLDCDSL.TabIndex = 13
        Me.grConLDCDSL.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwLDCDSL})
        '
        'grVwLDCDSL
        '
        Me.grVwLDCDSL.AppearancePrint.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grVwLDCDSL.AppearancePrint.HeaderPanel.Options.UseFont = True
        Me.grVwLDCDSL.ColumnPanelRowHeight = 20
        Me.grVwLDCDSL.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CCDSLCAPTION, Me.NCDSLMANDATORY})
        Me.grVwLDCDSL.CustomizationFormBounds = New System.Drawing.Rectangle(807, 419, 208, 195)
        Me.grVwLDCDSL.GridControl = Me.grConLDCDSL
        Me.grVwLDCDSL.Name = "grVwLDCDSL"
        Me.grVwLDCDSL.OptionsCustomization.AllowColumnMoving = False
        Me.grVwLDCDSL.OptionsCustomization.AllowGroup = False
        Me.grVwLDCDSL.OptionsMenu.EnableColumnMenu = False
        Me.grVwLDCDSL.OptionsView.ColumnAutoWidth = False
        Me.grVwLDCDSL.OptionsView.ShowAutoFilterRow = True
        Me.grVwLDCDSL.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grVwLDCDSL.OptionsView.ShowGroupPanel = False
        '
        'CCDSLCAPTION
        '
        Me.CCDSLCAPTION.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCDSLCAPTION.AppearanceCell.Options.UseFont = True
        Me.CCDSLCAPTION.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCDSLCAPTION.AppearanceHeader.Options.UseFont = True
        Me.CCDSLCAPTION.AppearanceHeader.Options.UseTextOptions = True
        Me.CCDSLCAPTION.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCDSLCAPTION.Caption = "CAPTION"
        Me.CCDSLCAPTION.FieldName = "CCONTROLCAPTION"
        Me.CCDSLCAPTION.Name = "CCDSLCAPTION"
        Me.CCDSLCAPTION.Visible = True
        Me.CCDSLCAPTION.VisibleIndex = 0
        Me.CCDSLCAPTION.Width = 377
        '
        'NCDSLMANDATORY
        '
        Me.NCDSLMANDATORY.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NCDSLMANDATORY.AppearanceCell.Options.UseFont = True
        Me.NCDSLMANDATORY.AppearanceCell.Options.UseTextOptions = True
        Me.NCDSLMANDATORY.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.NCDSLMANDATORY.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NCDSLMANDATORY.AppearanceHeader.Options.UseFont = True
        Me.NCDSLMANDATORY.AppearanceHeader.Options.UseTextOptions = True
        Me.NCDSLMANDATORY.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.NCDSLMANDATORY.Caption = "M A N D A T O R Y"
        Me.NCDSLMANDATORY.ColumnEdit = Me.RepositoryItemCheckEdit2
        Me.NCDSLMANDATORY.FieldName = "NMANDATORY"
        Me.NCDSLMANDATORY.Name = "NCDSLMANDATORY"
        Me.NCDSLMANDATORY.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
        Me.NCDSLMANDATORY.OptionsFilter.AllowFilter = False
        Me.NCDSLMANDATORY.Visible = True
        Me.NCDSLMANDATORY.VisibleIndex = 1
        Me.NCDSLMANDATORY.Width = 118
        '
        'RepositoryItemCheckEdit2
        '
        Me.RepositoryItemCheckEdit2.AutoHeight = False
        Me.RepositoryItemCheckEdit2.Caption = ""
        Me.RepositoryItemCheckEdit2.Name = "RepositoryItemCheckEdit2"
        Me.RepositoryItemCheckEdit2.ValueChecked = "Y"
        Me.RepositoryItemCheckEdit2.ValueGrayed = "N"
        Me.RepositoryItemCheckEdit2.ValueUnchecked = "N"
        '
        'XtraTabPage3
        '
        Me.XtraTabPage3.Appearance.Header.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XtraTabPage3.Appearance.Header.Options.UseFont = True
        Me.XtraTabPage3.Controls.Add(Me.nchkNSDLSelectAll)
        Me.XtraTabPage3.Controls.Add(Me.grConLDNSDL)
        Me.XtraTabPage3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.XtraTabPage3.Name = "XtraTabPage3"
        Me.XtraTabPage3.Size = New System.Drawing.Size(514, 308)
        Me.XtraTabPage3.Text = "&3. NSDL POA Fields"
        '
        'nchkNSDLSelectAll
        '
        Me.nchkNSDLSelectAll.Location = New System.Drawing.Point(351, 2)
        Me.nchkNSDLSelectAll.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.nchkNSDLSelectAll.Name = "nchkNSDLSelectAll"
        Me.nchkNSDLSelectAll.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nchkNSDLSelectAll.Properties.Appearance.Options.UseFont = True
        Me.nchkNSDLSelectAll.Properties.Caption = "Select All"
        Me.nchkNSDLSelectAll.Size = New System.Drawing.Size(88, 19)
        Me.nchkNSDLSelectAll.StyleController = Me.stccCheckController
        Me.nchkNSDLSelectAll.TabIndex = 18
        '
        'grConLDNSDL
        '
        Me.grConLDNSDL.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConLDNSDL.Location = New System.Drawing.Point(0, 21)
        Me.grConLDNSDL.MainView = Me.grVwLDNSDL
        Me.grConLDNSDL.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConLDNSDL.Name = "grConLDNSDL"
        Me.grConLDNSDL.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit3})
        Me.grConLDNSDL.Size = New System.Drawing.Size(514, 284)
        Me.grConLDNSDL.TabIndex = 14
        Me.grConLDNSDL.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwLDNSDL})
        '
        'grVwLDNSDL
        '
        Me.grVwLDNSDL.AppearancePrint.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grVwLDNSDL.AppearancePrint.HeaderPanel.Options.UseFont = True
        Me.grVwLDNSDL.ColumnPanelRowHeight = 20
        Me.grVwLDNSDL.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CNSDLCAPTION, Me.NNSDLMANDATORY})
        Me.grVwLDNSDL.CustomizationFormBounds = New System.Drawing.Rectangle(807, 419, 208, 195)
        Me.grVwLDNSDL.GridControl = Me.grConLDNSDL
        Me.grVwLDNSDL.Name = "grVwLDNSDL"
        Me.grVwLDNSDL.OptionsCustomization.AllowColumnMoving = False
        Me.grVwLDNSDL.OptionsCustomization.AllowGroup = False
        Me.grVwLDNSDL.OptionsMenu.EnableColumnMenu = False
        Me.grVwLDNSDL.OptionsView.ColumnAutoWidth = False
        Me.grVwLDNSDL.OptionsView.ShowAutoFilterRow = True
        Me.grVwLDNSDL.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grVwLDNSDL.OptionsView.ShowGroupPanel = False
        '
        'CNSDLCAPTION
        '
        Me.CNSDLCAPTION.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CNSDLCAPTION.AppearanceCell.Options.UseFont = True
        Me.CNSDLCAPTION.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CNSDLCAPTION.AppearanceHeader.Options.UseFont = True
        Me.CNSDLCAPTION.AppearanceHeader.Options.UseTextOptions = True
        Me.CNSDLCAPTION.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CNSDLCAPTION.Caption = "CAPTION"
        Me.CNSDLCAPTION.FieldName = "CCONTROLCAPTION"
        Me.CNSDLCAPTION.Name = "CNSDLCAPTION"
        Me.CNSDLCAPTION.Visible = True
        Me.CNSDLCAPTION.VisibleIndex = 0
        Me.CNSDLCAPTION.Width = 377
        '
        'NNSDLMANDATORY
        '
        Me.NNSDLMANDATORY.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NNSDLMANDATORY.AppearanceCell.Options.UseFont = True
        Me.NNSDLMANDATORY.AppearanceCell.Options.UseTextOptions = True
        Me.NNSDLMANDATORY.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.NNSDLMANDATORY.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NNSDLMANDATORY.AppearanceHeader.Options.UseFont = True
        Me.NNSDLMANDATORY.AppearanceHeader.Options.UseTextOptions = True
        Me.NNSDLMANDATORY.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.NNSDLMANDATORY.Caption = "M A N D A T O R Y"
        Me.NNSDLMANDATORY.ColumnEdit = Me.RepositoryItemCheckEdit3
        Me.NNSDLMANDATORY.FieldName = "NMANDATORY"
        Me.NNSDLMANDATORY.Name = "NNSDLMANDATORY"
        Me.NNSDLMANDATORY.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.True
        Me.NNSDLMANDATORY.OptionsFilter.AllowFilter = False
        Me.NNSDLMANDATORY.Visible = True
        Me.NNSDLMANDATORY.VisibleIndex = 1
        Me.NNSDLMANDATORY.Width = 118
        '
        'RepositoryItemCheckEdit3
        '
        Me.RepositoryItemCheckEdit3.AutoHeight = False
        Me.RepositoryItemCheckEdit3.Caption = ""
        Me.RepositoryItemCheckEdit3.Name = "RepositoryItemCheckEdit3"
        Me.RepositoryItemCheckEdit3.ValueChecked = "Y"
        Me.RepositoryItemCheckEdit3.ValueGrayed = "N"
        Me.RepositoryItemCheckEdit3.ValueUnchecked = "N"
        '
        'pnlSetMandatory
        '
        Me.pnlSetMandatory.AutoSize = True
        Me.pnlSetMandatory.Controls.Add(Me.hleExit)
        Me.pnlSetMandatory.Controls.Add(Me.hleSave)
        Me.pnlSetMandatory.Controls.Add(Me.hleRefresh)
        Me.pnlSetMandatory.Controls.Add(Me.hleExcel)
        Me.pnlSetMandatory.Controls.Add(Me.XtraTabControl1)
        Me.pnlSetMandatory.Location = New System.Drawing.Point(0, 0)
        Me.pnlSetMandatory.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlSetMandatory.Name = "pnlSetMandatory"
        Me.pnlSetMandatory.Size = New System.Drawing.Size(529, 381)
        Me.pnlSetMandatory.TabIndex = 3
        '
        'hleExit
        '
        Me.hleExit.EditValue = "EXIT                      "
        Me.hleExit.Location = New System.Drawing.Point(250, 3)
        Me.hleExit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.hleExit.Name = "hleExit"
        Me.hleExit.Properties.AllowFocused = False
        Me.hleExit.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.hleExit.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.hleExit.Properties.Appearance.ForeColor = System.Drawing.SystemColors.InfoText
        Me.hleExit.Properties.Appearance.Options.UseBackColor = True
        Me.hleExit.Properties.Appearance.Options.UseFont = True
        Me.hleExit.Properties.Appearance.Options.UseForeColor = True
        Me.hleExit.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.hleExit.Properties.Image = CType(resources.GetObject("hleExit.Properties.Image"), System.Drawing.Image)
        Me.hleExit.Size = New System.Drawing.Size(66, 30)
        Me.hleExit.TabIndex = 229
        Me.hleExit.ToolTip = "Exit(Ctrl+X)"
        '
        'hleSave
        '
        Me.hleSave.EditValue = "SAVE                     "
        Me.hleSave.Location = New System.Drawing.Point(94, 3)
        Me.hleSave.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.hleSave.Name = "hleSave"
        Me.hleSave.Properties.AllowFocused = False
        Me.hleSave.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.hleSave.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.hleSave.Properties.Appearance.ForeColor = System.Drawing.SystemColors.InfoText
        Me.hleSave.Properties.Appearance.Options.UseBackColor = True
        Me.hleSave.Properties.Appearance.Options.UseFont = True
        Me.hleSave.Properties.Appearance.Options.UseForeColor = True
        Me.hleSave.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.hleSave.Properties.Image = CType(resources.GetObject("hleSave.Properties.Image"), System.Drawing.Image)
        Me.hleSave.Size = New System.Drawing.Size(75, 30)
        Me.hleSave.TabIndex = 232
        Me.hleSave.ToolTip = "Save(Ctrl+S)"
        '
        'hleRefresh
        '
        Me.hleRefresh.EditValue = "REFRESH                 "
        Me.hleRefresh.Location = New System.Drawing.Point(4, 3)
        Me.hleRefresh.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.hleRefresh.Name = "hleRefresh"
        Me.hleRefresh.Properties.AllowFocused = False
        Me.hleRefresh.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.hleRefresh.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.hleRefresh.Properties.Appearance.ForeColor = System.Drawing.SystemColors.InfoText
        Me.hleRefresh.Properties.Appearance.Options.UseBackColor = True
        Me.hleRefresh.Properties.Appearance.Options.UseFont = True
        Me.hleRefresh.Properties.Appearance.Options.UseForeColor = True
        Me.hleRefresh.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.hleRefresh.Properties.Image = CType(resources.GetObject("hleRefresh.Properties.Image"), System.Drawing.Image)
        Me.hleRefresh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.hleRefresh.Size = New System.Drawing.Size(84, 30)
        Me.hleRefresh.TabIndex = 231
        Me.hleRefresh.ToolTip = "Refresh(Ctrl+R)"
        '
        'hleExcel
        '
        Me.hleExcel.EditValue = "EXPORT EXCEL"
        Me.hleExcel.Location = New System.Drawing.Point(175, 3)
        Me.hleExcel.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.hleExcel.Name = "hleExcel"
        Me.hleExcel.Properties.AllowFocused = False
        Me.hleExcel.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.hleExcel.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.hleExcel.Properties.Appearance.ForeColor = System.Drawing.SystemColors.InfoText
        Me.hleExcel.Properties.Appearance.Options.UseBackColor = True
        Me.hleExcel.Properties.Appearance.Options.UseFont = True
        Me.hleExcel.Properties.Appearance.Options.UseForeColor = True
        Me.hleExcel.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.hleExcel.Properties.BrowserWindowStyle = System.Diagnostics.ProcessWindowStyle.Hidden
        Me.hleExcel.Properties.Image = CType(resources.GetObject("hleExcel.Properties.Image"), System.Drawing.Image)
        Me.hleExcel.Size = New System.Drawing.Size(69, 30)
        Me.hleExcel.TabIndex = 230
        Me.hleExcel.ToolTip = "Export To Excel(Ctrl+E)"
        '
        'BarManager1
        '
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.Form = Me
        Me.BarManager1.HideBarsWhenMerging = False
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(522, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 377)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(522, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 377)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(522, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 377)
        '
        'FrmSetMandatory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(522, 377)
        Me.Controls.Add(Me.pnlSetMandatory)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MaximizeBox = False
        Me.Name = "FrmSetMandatory"
        Me.Text = "Mandatory Fields"
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgReInitializeBatch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgSetMandatoryFld, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.XtraTabPage1.ResumeLayout(False)
        CType(Me.nchkLDSelectAll.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccCheckController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConLDBackOffice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwLDBackOffice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage2.ResumeLayout(False)
        CType(Me.nchkCDSLSelectAll.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConLDCDSL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwLDCDSL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage3.ResumeLayout(False)
        CType(Me.nchkNSDLSelectAll.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConLDNSDL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwLDNSDL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlSetMandatory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSetMandatory.ResumeLayout(False)
        CType(Me.hleExit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.hleSave.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.hleRefresh.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.hleExcel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents DxValidationProvider As DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider
    Friend WithEvents DxErrorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents imgReInitializeBatch As DevExpress.Utils.ImageCollection
    Friend WithEvents pnlSetMandatory As DevExpress.XtraEditors.PanelControl
    Friend WithEvents imgSetMandatoryFld As DevExpress.Utils.ImageCollection
    Friend WithEvents XtraTabControl1 As DevExpress.XtraTab.XtraTabControl
    Friend WithEvents XtraTabPage1 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage2 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents XtraTabPage3 As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents grConLDBackOffice As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwLDBackOffice As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents CLDCAPTION As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NLDMANDATORY As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents grConLDCDSL As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwLDCDSL As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents CCDSLCAPTION As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NCDSLMANDATORY As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents grConLDNSDL As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwLDNSDL As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents CNSDLCAPTION As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents NNSDLMANDATORY As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents nchkLDSelectAll As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents stccCheckController As DevExpress.XtraEditors.StyleController
    Friend WithEvents nchkCDSLSelectAll As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents nchkNSDLSelectAll As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents hleExit As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents hleExcel As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents hleSave As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents hleRefresh As DevExpress.XtraEditors.HyperLinkEdit
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents BarManager1 As DevExpress.XtraBars.BarManager
End Class
