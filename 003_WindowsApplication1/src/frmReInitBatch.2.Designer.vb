<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReInitBatch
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReInitBatch))
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.grConAvailableForRein = New DevExpress.XtraGrid.GridControl()
        Me.grVwAvailableForRein = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CCLIENTCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCLIENTNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCLIENTBOID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CDPINTERNALREFERENCENO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.pnlMiddle = New DevExpress.XtraEditors.PanelControl()
        Me.cmdExcel = New DevExpress.XtraEditors.SimpleButton()
        Me.imgInitializeBatch = New DevExpress.Utils.ImageCollection(Me.components)
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.lblTotalRecords = New DevExpress.XtraEditors.LabelControl()
        Me.GrpTeamLeaderDSTInformation = New DevExpress.XtraEditors.GroupControl()
        Me.dtCKYCexportdate = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.leBatchNo = New DevExpress.XtraEditors.LookUpEdit()
        Me.chkSelectOption = New DevExpress.XtraEditors.CheckEdit()
        Me.ccboAccountType = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.lblBatchNo = New DevExpress.XtraEditors.LabelControl()
        Me.lblDPType = New DevExpress.XtraEditors.LabelControl()
        Me.lblAcType = New DevExpress.XtraEditors.LabelControl()
        Me.leDPID = New DevExpress.XtraEditors.LookUpEdit()
        Me.pnlHeader = New DevExpress.XtraEditors.PanelControl()
        Me.pnlImportFile = New DevExpress.XtraEditors.PanelControl()
        Me.cmdImport = New DevExpress.XtraEditors.SimpleButton()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.chkImportFile = New DevExpress.XtraEditors.CheckEdit()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.grConNotAvailableForRein = New DevExpress.XtraGrid.GridControl()
        Me.grVwNotAvailableForRein = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CNOTCLIENTCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CNOTCLIENTNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CNOTCLIENTBOID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CNOTDPINTERNALREFERENCENO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.pnlFooter = New DevExpress.XtraEditors.PanelControl()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConAvailableForRein, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwAvailableForRein, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.pnlMiddle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMiddle.SuspendLayout()
        CType(Me.imgInitializeBatch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrpTeamLeaderDSTInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpTeamLeaderDSTInformation.SuspendLayout()
        CType(Me.dtCKYCexportdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtCKYCexportdate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leBatchNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkSelectOption.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ccboAccountType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leDPID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHeader.SuspendLayout()
        CType(Me.pnlImportFile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlImportFile.SuspendLayout()
        CType(Me.chkImportFile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.grConNotAvailableForRein, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwNotAvailableForRein, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlFooter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFooter.SuspendLayout()
        Me.SuspendLayout()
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
        'DxErrorProvider
        '
        Me.DxErrorProvider.ContainerControl = Me
        '
        'DxValidationProvider
        '
        Me.DxValidationProvider.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Manual
        '
        'grConAvailableForRein
        '
        Me.grConAvailableForRein.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConAvailableForRein.Location = New System.Drawing.Point(6, 28)
        Me.grConAvailableForRein.MainView = Me.grVwAvailableForRein
        Me.grConAvailableForRein.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConAvailableForRein.Name = "grConAvailableForRein"
        Me.grConAvailableForRein.Size = New System.Drawing.Size(864, 171)
        Me.grConAvailableForRein.TabIndex = 221
        Me.grConAvailableForRein.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwAvailableForRein, Me.GridView2})
        '
        'grVwAvailableForRein
        '
        Me.grVwAvailableForRein.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 8.5!)
        Me.grVwAvailableForRein.Appearance.HeaderPanel.Options.UseFont = True
        Me.grVwAvailableForRein.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grVwAvailableForRein.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grVwAvailableForRein.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.grVwAvailableForRein.ColumnPanelRowHeight = 30
        Me.grVwAvailableForRein.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CCLIENTCODE, Me.CCLIENTNAME, Me.CCLIENTBOID, Me.CDPINTERNALREFERENCENO})
        Me.grVwAvailableForRein.CustomizationFormBounds = New System.Drawing.Rectangle(308, 386, 208, 195)
        Me.grVwAvailableForRein.GridControl = Me.grConAvailableForRein
        Me.grVwAvailableForRein.Name = "grVwAvailableForRein"
        Me.grVwAvailableForRein.OptionsCustomization.AllowColumnMoving = False
        Me.grVwAvailableForRein.OptionsCustomization.AllowGroup = False
        Me.grVwAvailableForRein.OptionsDetail.AutoZoomDetail = True
        Me.grVwAvailableForRein.OptionsMenu.EnableColumnMenu = False
        Me.grVwAvailableForRein.OptionsView.RowAutoHeight = True
        Me.grVwAvailableForRein.OptionsView.ShowGroupPanel = False
        '
        'CCLIENTCODE
        '
        Me.CCLIENTCODE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCLIENTCODE.AppearanceCell.Options.UseFont = True
        Me.CCLIENTCODE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCLIENTCODE.AppearanceHeader.Options.UseFont = True
        Me.CCLIENTCODE.Caption = "Code"
        Me.CCLIENTCODE.FieldName = "CCLIENTCODE"
        Me.CCLIENTCODE.Name = "CCLIENTCODE"
        Me.CCLIENTCODE.Visible = True
        Me.CCLIENTCODE.VisibleIndex = 0
        Me.CCLIENTCODE.Width = 100
        '
        'CCLIENTNAME
        '
        Me.CCLIENTNAME.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCLIENTNAME.AppearanceCell.Options.UseFont = True
        Me.CCLIENTNAME.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCLIENTNAME.AppearanceHeader.Options.UseFont = True
        Me.CCLIENTNAME.Caption = "Client Name"
        Me.CCLIENTNAME.FieldName = "CCLIENTNAME"
        Me.CCLIENTNAME.Name = "CCLIENTNAME"
        Me.CCLIENTNAME.Visible = True
        Me.CCLIENTNAME.VisibleIndex = 1
        Me.CCLIENTNAME.Width = 430
        '
        'CCLIENTBOID
        '
        Me.CCLIENTBOID.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCLIENTBOID.AppearanceCell.Options.UseFont = True
        Me.CCLIENTBOID.AppearanceCell.Options.UseTextOptions = True
        Me.CCLIENTBOID.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.CCLIENTBOID.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCLIENTBOID.AppearanceHeader.Options.UseFont = True
        Me.CCLIENTBOID.Caption = "Client-BO Id"
        Me.CCLIENTBOID.FieldName = "CCLIENTBOID"
        Me.CCLIENTBOID.Name = "CCLIENTBOID"
        Me.CCLIENTBOID.OptionsFilter.AllowFilter = False
        Me.CCLIENTBOID.Visible = True
        Me.CCLIENTBOID.VisibleIndex = 2
        Me.CCLIENTBOID.Width = 150
        '
        'CDPINTERNALREFERENCENO
        '
        Me.CDPINTERNALREFERENCENO.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CDPINTERNALREFERENCENO.AppearanceCell.Options.UseFont = True
        Me.CDPINTERNALREFERENCENO.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CDPINTERNALREFERENCENO.AppearanceHeader.Options.UseFont = True
        Me.CDPINTERNALREFERENCENO.Caption = "Internal Ref.No."
        Me.CDPINTERNALREFERENCENO.FieldName = "CDPINTERNALREFERENCENO"
        Me.CDPINTERNALREFERENCENO.Name = "CDPINTERNALREFERENCENO"
        Me.CDPINTERNALREFERENCENO.Visible = True
        Me.CDPINTERNALREFERENCENO.VisibleIndex = 3
        Me.CDPINTERNALREFERENCENO.Width = 186
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.grConAvailableForRein
        Me.GridView2.Name = "GridView2"
        Me.GridView2.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Never
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.LabelControl1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(874, 21)
        Me.PanelControl1.TabIndex = 222
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Location = New System.Drawing.Point(258, 4)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(215, 16)
        Me.LabelControl1.StyleController = Me.stccLabelController
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Available for Re-Initialization Batch"
        '
        'pnlMiddle
        '
        Me.pnlMiddle.Controls.Add(Me.PanelControl1)
        Me.pnlMiddle.Controls.Add(Me.grConAvailableForRein)
        Me.pnlMiddle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMiddle.Location = New System.Drawing.Point(0, 102)
        Me.pnlMiddle.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlMiddle.Name = "pnlMiddle"
        Me.pnlMiddle.Size = New System.Drawing.Size(878, 337)
        Me.pnlMiddle.TabIndex = 245
        '
        'cmdExcel
        '
        Me.cmdExcel.Image = CType(resources.GetObject("cmdExcel.Image"), System.Drawing.Image)
        Me.cmdExcel.ImageIndex = 3
        Me.cmdExcel.ImageList = Me.imgInitializeBatch
        Me.cmdExcel.Location = New System.Drawing.Point(789, 5)
        Me.cmdExcel.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(38, 38)
        Me.cmdExcel.TabIndex = 242
        Me.cmdExcel.ToolTip = "Ctrl + E - Click to Excel"
        '
        'imgInitializeBatch
        '
        Me.imgInitializeBatch.ImageSize = New System.Drawing.Size(24, 24)
        Me.imgInitializeBatch.ImageStream = CType(resources.GetObject("imgInitializeBatch.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgInitializeBatch.Images.SetKeyName(0, "LD_REFRESH.png")
        Me.imgInitializeBatch.Images.SetKeyName(1, "LD_SAVE.png")
        Me.imgInitializeBatch.Images.SetKeyName(2, "LD_SEARCH.png")
        Me.imgInitializeBatch.Images.SetKeyName(3, "LD_EXCEL.png")
        Me.imgInitializeBatch.Images.SetKeyName(4, "NEW EXIT 24-1.png")
        '
        'cmdSave
        '
        Me.cmdSave.Image = CType(resources.GetObject("cmdSave.Image"), System.Drawing.Image)
        Me.cmdSave.ImageIndex = 1
        Me.cmdSave.ImageList = Me.imgInitializeBatch
        Me.cmdSave.Location = New System.Drawing.Point(748, 5)
        Me.cmdSave.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(38, 38)
        Me.cmdSave.TabIndex = 241
        Me.cmdSave.ToolTip = "Ctrl + S - Click to Save"
        '
        'cmdExit
        '
        Me.cmdExit.Image = CType(resources.GetObject("cmdExit.Image"), System.Drawing.Image)
        Me.cmdExit.ImageIndex = 4
        Me.cmdExit.ImageList = Me.imgInitializeBatch
        Me.cmdExit.Location = New System.Drawing.Point(829, 5)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(38, 38)
        Me.cmdExit.TabIndex = 243
        Me.cmdExit.ToolTip = "Ctrl + X - Click to Exit"
        '
        'cmdRefresh
        '
        Me.cmdRefresh.Image = CType(resources.GetObject("cmdRefresh.Image"), System.Drawing.Image)
        Me.cmdRefresh.ImageIndex = 0
        Me.cmdRefresh.ImageList = Me.imgInitializeBatch
        Me.cmdRefresh.Location = New System.Drawing.Point(708, 5)
        Me.cmdRefresh.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(38, 38)
        Me.cmdRefresh.TabIndex = 240
        Me.cmdRefresh.ToolTip = "Ctrl+R - Click to Refresh"
        '
        'lblTotalRecords
        '
        Me.lblTotalRecords.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotalRecords.Location = New System.Drawing.Point(709, 47)
        Me.lblTotalRecords.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblTotalRecords.Name = "lblTotalRecords"
        Me.lblTotalRecords.Size = New System.Drawing.Size(77, 14)
        Me.lblTotalRecords.StyleController = Me.stccLabelController
        Me.lblTotalRecords.TabIndex = 1
        Me.lblTotalRecords.Text = "Total Records : "
        '
        'GrpTeamLeaderDSTInformation
        '
        Me.GrpTeamLeaderDSTInformation.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpTeamLeaderDSTInformation.Appearance.Options.UseFont = True
        Me.GrpTeamLeaderDSTInformation.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpTeamLeaderDSTInformation.AppearanceCaption.Options.UseFont = True
        Me.GrpTeamLeaderDSTInformation.Controls.Add(Me.dtCKYCexportdate)
        Me.GrpTeamLeaderDSTInformation.Controls.Add(Me.LabelControl3)
        Me.GrpTeamLeaderDSTInformation.Controls.Add(Me.leBatchNo)
        Me.GrpTeamLeaderDSTInformation.Controls.Add(Me.chkSelectOption)
        Me.GrpTeamLeaderDSTInformation.Controls.Add(Me.ccboAccountType)
        Me.GrpTeamLeaderDSTInformation.Controls.Add(Me.lblBatchNo)
        Me.GrpTeamLeaderDSTInformation.Controls.Add(Me.lblDPType)
        Me.GrpTeamLeaderDSTInformation.Controls.Add(Me.lblAcType)
        Me.GrpTeamLeaderDSTInformation.Controls.Add(Me.leDPID)
        Me.GrpTeamLeaderDSTInformation.Location = New System.Drawing.Point(4, 4)
        Me.GrpTeamLeaderDSTInformation.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.GrpTeamLeaderDSTInformation.Name = "GrpTeamLeaderDSTInformation"
        Me.GrpTeamLeaderDSTInformation.Size = New System.Drawing.Size(698, 58)
        Me.GrpTeamLeaderDSTInformation.TabIndex = 0
        Me.GrpTeamLeaderDSTInformation.Text = "Select Option"
        '
        'dtCKYCexportdate
        '
        Me.dtCKYCexportdate.EditValue = New Date(2016, 9, 19, 15, 21, 42, 0)
        Me.dtCKYCexportdate.Location = New System.Drawing.Point(421, 25)
        Me.dtCKYCexportdate.Name = "dtCKYCexportdate"
        Me.dtCKYCexportdate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtCKYCexportdate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtCKYCexportdate.Size = New System.Drawing.Size(114, 20)
        Me.dtCKYCexportdate.StyleController = Me.stccTextController
        Me.dtCKYCexportdate.TabIndex = 2
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Location = New System.Drawing.Point(354, 28)
        Me.LabelControl3.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(59, 14)
        Me.LabelControl3.StyleController = Me.stccLabelController
        Me.LabelControl3.TabIndex = 8
        Me.LabelControl3.Text = "Export Date"
        '
        'leBatchNo
        '
        Me.leBatchNo.EnterMoveNextControl = True
        Me.leBatchNo.Location = New System.Drawing.Point(598, 26)
        Me.leBatchNo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leBatchNo.Name = "leBatchNo"
        Me.leBatchNo.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leBatchNo.Properties.Appearance.Options.UseFont = True
        Me.leBatchNo.Properties.AutoHeight = False
        Me.leBatchNo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leBatchNo.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("COL1", 150, "Batch No.")})
        Me.leBatchNo.Properties.DisplayMember = "COL1"
        Me.leBatchNo.Properties.NullText = " "
        Me.leBatchNo.Properties.PopupFormMinSize = New System.Drawing.Size(150, 50)
        Me.leBatchNo.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.leBatchNo.Size = New System.Drawing.Size(81, 18)
        Me.leBatchNo.StyleController = Me.stccTextController
        Me.leBatchNo.TabIndex = 3
        '
        'chkSelectOption
        '
        Me.chkSelectOption.EditValue = True
        Me.chkSelectOption.Location = New System.Drawing.Point(105, 3)
        Me.chkSelectOption.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkSelectOption.Name = "chkSelectOption"
        Me.chkSelectOption.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.chkSelectOption.Properties.Appearance.Options.UseBackColor = True
        Me.chkSelectOption.Properties.Caption = ""
        Me.chkSelectOption.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkSelectOption.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkSelectOption.Size = New System.Drawing.Size(21, 19)
        Me.chkSelectOption.TabIndex = 7
        '
        'ccboAccountType
        '
        Me.ccboAccountType.Location = New System.Drawing.Point(62, 26)
        Me.ccboAccountType.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ccboAccountType.Name = "ccboAccountType"
        Me.ccboAccountType.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ccboAccountType.Properties.Appearance.Options.UseFont = True
        Me.ccboAccountType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Down)})
        Me.ccboAccountType.Properties.ImmediatePopup = True
        Me.ccboAccountType.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.ccboAccountType.Size = New System.Drawing.Size(129, 20)
        Me.ccboAccountType.StyleController = Me.stccTextController
        Me.ccboAccountType.TabIndex = 0
        '
        'lblBatchNo
        '
        Me.lblBatchNo.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBatchNo.Location = New System.Drawing.Point(545, 28)
        Me.lblBatchNo.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.lblBatchNo.Name = "lblBatchNo"
        Me.lblBatchNo.Size = New System.Drawing.Size(48, 14)
        Me.lblBatchNo.StyleController = Me.stccLabelController
        Me.lblBatchNo.TabIndex = 2
        Me.lblBatchNo.Text = "Batch No."
        '
        'lblDPType
        '
        Me.lblDPType.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDPType.Location = New System.Drawing.Point(201, 28)
        Me.lblDPType.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.lblDPType.Name = "lblDPType"
        Me.lblDPType.Size = New System.Drawing.Size(14, 14)
        Me.lblDPType.StyleController = Me.stccLabelController
        Me.lblDPType.TabIndex = 1
        Me.lblDPType.Text = "DP"
        '
        'lblAcType
        '
        Me.lblAcType.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAcType.Location = New System.Drawing.Point(7, 28)
        Me.lblAcType.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.lblAcType.Name = "lblAcType"
        Me.lblAcType.Size = New System.Drawing.Size(45, 14)
        Me.lblAcType.StyleController = Me.stccLabelController
        Me.lblAcType.TabIndex = 0
        Me.lblAcType.Text = "A/c Type"
        '
        'leDPID
        '
        Me.leDPID.EnterMoveNextControl = True
        Me.leDPID.Location = New System.Drawing.Point(225, 26)
        Me.leDPID.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leDPID.Name = "leDPID"
        Me.leDPID.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leDPID.Properties.Appearance.Options.UseFont = True
        Me.leDPID.Properties.AutoHeight = False
        Me.leDPID.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leDPID.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CDPID", 150, "DPID")})
        Me.leDPID.Properties.DisplayMember = "CDPID"
        Me.leDPID.Properties.NullText = " "
        Me.leDPID.Properties.PopupFormMinSize = New System.Drawing.Size(150, 50)
        Me.leDPID.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.leDPID.Size = New System.Drawing.Size(119, 18)
        Me.leDPID.StyleController = Me.stccTextController
        Me.leDPID.TabIndex = 1
        '
        'pnlHeader
        '
        Me.pnlHeader.Controls.Add(Me.pnlImportFile)
        Me.pnlHeader.Controls.Add(Me.GrpTeamLeaderDSTInformation)
        Me.pnlHeader.Controls.Add(Me.lblTotalRecords)
        Me.pnlHeader.Controls.Add(Me.cmdRefresh)
        Me.pnlHeader.Controls.Add(Me.cmdExit)
        Me.pnlHeader.Controls.Add(Me.cmdSave)
        Me.pnlHeader.Controls.Add(Me.cmdExcel)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(878, 102)
        Me.pnlHeader.TabIndex = 244
        '
        'pnlImportFile
        '
        Me.pnlImportFile.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnlImportFile.Controls.Add(Me.cmdImport)
        Me.pnlImportFile.Controls.Add(Me.LabelControl4)
        Me.pnlImportFile.Controls.Add(Me.chkImportFile)
        Me.pnlImportFile.Location = New System.Drawing.Point(4, 65)
        Me.pnlImportFile.Name = "pnlImportFile"
        Me.pnlImportFile.Size = New System.Drawing.Size(200, 30)
        Me.pnlImportFile.TabIndex = 247
        Me.pnlImportFile.Visible = False
        '
        'cmdImport
        '
        Me.cmdImport.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdImport.Appearance.Options.UseFont = True
        Me.cmdImport.Location = New System.Drawing.Point(126, 3)
        Me.cmdImport.Name = "cmdImport"
        Me.cmdImport.Size = New System.Drawing.Size(54, 23)
        Me.cmdImport.TabIndex = 246
        Me.cmdImport.Text = "Import"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Location = New System.Drawing.Point(7, 7)
        Me.LabelControl4.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(76, 14)
        Me.LabelControl4.StyleController = Me.stccLabelController
        Me.LabelControl4.TabIndex = 244
        Me.LabelControl4.Text = "Import PAN File"
        '
        'chkImportFile
        '
        Me.chkImportFile.Location = New System.Drawing.Point(94, 6)
        Me.chkImportFile.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkImportFile.Name = "chkImportFile"
        Me.chkImportFile.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.chkImportFile.Properties.Appearance.Options.UseBackColor = True
        Me.chkImportFile.Properties.Caption = ""
        Me.chkImportFile.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkImportFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkImportFile.Size = New System.Drawing.Size(21, 19)
        Me.chkImportFile.TabIndex = 245
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.LabelControl2)
        Me.PanelControl2.Location = New System.Drawing.Point(4, 2)
        Me.PanelControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(866, 23)
        Me.PanelControl2.TabIndex = 223
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Location = New System.Drawing.Point(258, 6)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(241, 16)
        Me.LabelControl2.TabIndex = 0
        Me.LabelControl2.Text = "Not Available for Re-Initialization Batch"
        '
        'grConNotAvailableForRein
        '
        Me.grConNotAvailableForRein.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConNotAvailableForRein.Location = New System.Drawing.Point(4, 26)
        Me.grConNotAvailableForRein.MainView = Me.grVwNotAvailableForRein
        Me.grConNotAvailableForRein.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConNotAvailableForRein.Name = "grConNotAvailableForRein"
        Me.grConNotAvailableForRein.Size = New System.Drawing.Size(866, 157)
        Me.grConNotAvailableForRein.TabIndex = 225
        Me.grConNotAvailableForRein.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwNotAvailableForRein, Me.GridView3, Me.GridView1})
        '
        'grVwNotAvailableForRein
        '
        Me.grVwNotAvailableForRein.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 8.5!)
        Me.grVwNotAvailableForRein.Appearance.HeaderPanel.Options.UseFont = True
        Me.grVwNotAvailableForRein.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grVwNotAvailableForRein.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grVwNotAvailableForRein.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.grVwNotAvailableForRein.ColumnPanelRowHeight = 30
        Me.grVwNotAvailableForRein.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CNOTCLIENTCODE, Me.CNOTCLIENTNAME, Me.CNOTCLIENTBOID, Me.CNOTDPINTERNALREFERENCENO})
        Me.grVwNotAvailableForRein.CustomizationFormBounds = New System.Drawing.Rectangle(308, 386, 208, 195)
        Me.grVwNotAvailableForRein.GridControl = Me.grConNotAvailableForRein
        Me.grVwNotAvailableForRein.Name = "grVwNotAvailableForRein"
        Me.grVwNotAvailableForRein.OptionsCustomization.AllowColumnMoving = False
        Me.grVwNotAvailableForRein.OptionsCustomization.AllowGroup = False
        Me.grVwNotAvailableForRein.OptionsDetail.AutoZoomDetail = True
        Me.grVwNotAvailableForRein.OptionsMenu.EnableColumnMenu = False
        Me.grVwNotAvailableForRein.OptionsView.RowAutoHeight = True
        Me.grVwNotAvailableForRein.OptionsView.ShowGroupPanel = False
        '
        'CNOTCLIENTCODE
        '
        Me.CNOTCLIENTCODE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CNOTCLIENTCODE.AppearanceCell.Options.UseFont = True
        Me.CNOTCLIENTCODE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CNOTCLIENTCODE.AppearanceHeader.Options.UseFont = True
        Me.CNOTCLIENTCODE.Caption = "Code"
        Me.CNOTCLIENTCODE.FieldName = "CCLIENTCODE"
        Me.CNOTCLIENTCODE.Name = "CNOTCLIENTCODE"
        Me.CNOTCLIENTCODE.Visible = True
        Me.CNOTCLIENTCODE.VisibleIndex = 0
        Me.CNOTCLIENTCODE.Width = 100
        '
        'CNOTCLIENTNAME
        '
        Me.CNOTCLIENTNAME.AppearanceCell.BackColor = System.Drawing.Color.White
        Me.CNOTCLIENTNAME.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CNOTCLIENTNAME.AppearanceCell.Options.UseBackColor = True
        Me.CNOTCLIENTNAME.AppearanceCell.Options.UseFont = True
        Me.CNOTCLIENTNAME.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CNOTCLIENTNAME.AppearanceHeader.Options.UseFont = True
        Me.CNOTCLIENTNAME.Caption = "Client Name"
        Me.CNOTCLIENTNAME.FieldName = "CCLIENTNAME"
        Me.CNOTCLIENTNAME.Name = "CNOTCLIENTNAME"
        Me.CNOTCLIENTNAME.Visible = True
        Me.CNOTCLIENTNAME.VisibleIndex = 1
        Me.CNOTCLIENTNAME.Width = 430
        '
        'CNOTCLIENTBOID
        '
        Me.CNOTCLIENTBOID.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CNOTCLIENTBOID.AppearanceCell.Options.UseFont = True
        Me.CNOTCLIENTBOID.AppearanceCell.Options.UseTextOptions = True
        Me.CNOTCLIENTBOID.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.CNOTCLIENTBOID.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CNOTCLIENTBOID.AppearanceHeader.Options.UseFont = True
        Me.CNOTCLIENTBOID.Caption = "Client-BO Id"
        Me.CNOTCLIENTBOID.FieldName = "CCLIENTBOID"
        Me.CNOTCLIENTBOID.Name = "CNOTCLIENTBOID"
        Me.CNOTCLIENTBOID.OptionsFilter.AllowFilter = False
        Me.CNOTCLIENTBOID.Visible = True
        Me.CNOTCLIENTBOID.VisibleIndex = 2
        Me.CNOTCLIENTBOID.Width = 150
        '
        'CNOTDPINTERNALREFERENCENO
        '
        Me.CNOTDPINTERNALREFERENCENO.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CNOTDPINTERNALREFERENCENO.AppearanceCell.Options.UseFont = True
        Me.CNOTDPINTERNALREFERENCENO.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CNOTDPINTERNALREFERENCENO.AppearanceHeader.Options.UseFont = True
        Me.CNOTDPINTERNALREFERENCENO.Caption = "Internal Ref.No."
        Me.CNOTDPINTERNALREFERENCENO.FieldName = "CDPINTERNALREFERENCENO"
        Me.CNOTDPINTERNALREFERENCENO.Name = "CNOTDPINTERNALREFERENCENO"
        Me.CNOTDPINTERNALREFERENCENO.Visible = True
        Me.CNOTDPINTERNALREFERENCENO.VisibleIndex = 3
        Me.CNOTDPINTERNALREFERENCENO.Width = 186
        '
        'GridView3
        '
        Me.GridView3.GridControl = Me.grConNotAvailableForRein
        Me.GridView3.Name = "GridView3"
        Me.GridView3.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Never
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.grConNotAvailableForRein
        Me.GridView1.Name = "GridView1"
        '
        'pnlFooter
        '
        Me.pnlFooter.Controls.Add(Me.grConNotAvailableForRein)
        Me.pnlFooter.Controls.Add(Me.PanelControl2)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlFooter.Location = New System.Drawing.Point(0, 252)
        Me.pnlFooter.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(878, 187)
        Me.pnlFooter.TabIndex = 246
        '
        'frmReInitBatch
        '
        Me.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(878, 439)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlMiddle)
        Me.Controls.Add(Me.pnlHeader)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "frmReInitBatch"
        Me.Text = "Re-Initialize Batch Details"
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConAvailableForRein, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwAvailableForRein, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.pnlMiddle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMiddle.ResumeLayout(False)
        CType(Me.imgInitializeBatch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrpTeamLeaderDSTInformation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpTeamLeaderDSTInformation.ResumeLayout(False)
        Me.GrpTeamLeaderDSTInformation.PerformLayout()
        CType(Me.dtCKYCexportdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtCKYCexportdate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leBatchNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkSelectOption.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ccboAccountType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leDPID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        CType(Me.pnlImportFile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlImportFile.ResumeLayout(False)
        Me.pnlImportFile.PerformLayout()
        CType(Me.chkImportFile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        Me.PanelControl2.PerformLayout()
        CType(Me.grConNotAvailableForRein, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwNotAvailableForRein, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlFooter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFooter.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CCLIENTCODE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CCLIENTNAME As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CCLIENTBOID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CDPINTERNALREFERENCENO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents pnlMiddle As DevExpress.XtraEditors.PanelControl
    Private components As System.ComponentModel.IContainer
    Friend WithEvents DxErrorProvider As DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider
    Friend WithEvents DxValidationProvider As DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents pnlFooter As DevExpress.XtraEditors.PanelControl
    Friend WithEvents grConNotAvailableForRein As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwNotAvailableForRein As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents CNOTCLIENTCODE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CNOTCLIENTNAME As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CNOTCLIENTBOID As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CNOTDPINTERNALREFERENCENO As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents PanelControl2 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents pnlHeader As DevExpress.XtraEditors.PanelControl
    Friend WithEvents GrpTeamLeaderDSTInformation As DevExpress.XtraEditors.GroupControl
    Friend WithEvents leBatchNo As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents chkSelectOption As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ccboAccountType As DevExpress.XtraEditors.ComboBoxEdit
    Friend WithEvents lblBatchNo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblDPType As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblAcType As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leDPID As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lblTotalRecords As DevExpress.XtraEditors.LabelControl
    Friend WithEvents cmdRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdExit As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents cmdExcel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents imgInitializeBatch As DevExpress.Utils.ImageCollection
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents dtCKYCexportdate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents cmdImport As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents chkImportFile As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents pnlImportFile As DevExpress.XtraEditors.PanelControl
    Friend WithEvents grConAvailableForRein As DevExpress.XtraGrid.GridControl
    Friend WithEvents grVwAvailableForRein As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents vdff As DevExpress.XtraGrid.Views.Grid.GridView
End Class
