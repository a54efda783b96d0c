<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMasterLabel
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMasterLabel))
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.imgReInitializeBatch = New DevExpress.Utils.ImageCollection(Me.components)
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.lblMasterSelection = New DevExpress.XtraEditors.LabelControl()
        Me.ccboMasterSelection = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.grVwMasterLabel = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.COLDIDENTIFIER = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CLABELIDENTIFIER = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CDATATYPE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryCcbocDatatype = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.NSTARTFROM = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryntxtStartFrom = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.NENDTO = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryntxtEndTo = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.DSTARTFROM = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DENDFROM = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NLABEL = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.FIRMNUMBER = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grConMasterLabel = New DevExpress.XtraGrid.GridControl()
        Me.pnlHeader = New DevExpress.XtraEditors.PanelControl()
        Me.leldfirmname = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.hleExit = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.hleSave = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.hleRefresh = New DevExpress.XtraEditors.HyperLinkEdit()
        Me.pnlFooter = New DevExpress.XtraEditors.PanelControl()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgReInitializeBatch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ccboMasterSelection.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwMasterLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryCcbocDatatype, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryntxtStartFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryntxtEndTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConMasterLabel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHeader.SuspendLayout()
        CType(Me.leldfirmname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.hleExit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.hleSave.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.hleRefresh.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlFooter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFooter.SuspendLayout()
        Me.SuspendLayout()
        '
        'DxErrorProvider
        '
        Me.DxErrorProvider.ContainerControl = Me
        '
        'DxValidationProvider
        '
        Me.DxValidationProvider.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Auto
        '
        'imgReInitializeBatch
        '
        Me.imgReInitializeBatch.ImageStream = CType(resources.GetObject("imgReInitializeBatch.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgReInitializeBatch.Images.SetKeyName(0, "REFRESH.png")
        Me.imgReInitializeBatch.Images.SetKeyName(1, "SAVE.png")
        Me.imgReInitializeBatch.Images.SetKeyName(2, "NEW EXCEL 64 1.png")
        Me.imgReInitializeBatch.Images.SetKeyName(3, "NEW EXIT 64 1.png")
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
        'ToolTipController
        '
        Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.RightBottom
        Me.ToolTipController.ToolTipType = DevExpress.Utils.ToolTipType.SuperTip
        '
        'lblMasterSelection
        '
        Me.lblMasterSelection.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMasterSelection.Location = New System.Drawing.Point(337, 8)
        Me.lblMasterSelection.Name = "lblMasterSelection"
        Me.lblMasterSelection.Size = New System.Drawing.Size(112, 18)
        Me.lblMasterSelection.StyleController = Me.stccLabelController
        Me.lblMasterSelection.TabIndex = 223
        Me.lblMasterSelection.Text = "Master Selection"
        '
        'ccboMasterSelection
        '
        Me.ccboMasterSelection.Location = New System.Drawing.Point(456, 7)
        Me.ccboMasterSelection.Name = "ccboMasterSelection"
        Me.ccboMasterSelection.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ccboMasterSelection.Properties.Appearance.Options.UseFont = True
        Me.ccboMasterSelection.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ccboMasterSelection.Properties.ImmediatePopup = True
        Me.ccboMasterSelection.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.ccboMasterSelection.Size = New System.Drawing.Size(101, 24)
        Me.ccboMasterSelection.TabIndex = 224
        '
        'grVwMasterLabel
        '
        Me.grVwMasterLabel.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grVwMasterLabel.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grVwMasterLabel.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.grVwMasterLabel.ColumnPanelRowHeight = 20
        Me.grVwMasterLabel.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.COLDIDENTIFIER, Me.CLABELIDENTIFIER, Me.CDATATYPE, Me.NSTARTFROM, Me.NENDTO, Me.DSTARTFROM, Me.DENDFROM, Me.NLABEL, Me.FIRMNUMBER})
        Me.grVwMasterLabel.CustomizationFormBounds = New System.Drawing.Rectangle(308, 386, 208, 195)
        Me.grVwMasterLabel.GridControl = Me.grConMasterLabel
        Me.grVwMasterLabel.Name = "grVwMasterLabel"
        Me.grVwMasterLabel.OptionsCustomization.AllowColumnMoving = False
        Me.grVwMasterLabel.OptionsCustomization.AllowGroup = False
        Me.grVwMasterLabel.OptionsDetail.AutoZoomDetail = True
        Me.grVwMasterLabel.OptionsMenu.EnableColumnMenu = False
        Me.grVwMasterLabel.OptionsView.ShowGroupPanel = False
        '
        'COLDIDENTIFIER
        '
        Me.COLDIDENTIFIER.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.COLDIDENTIFIER.AppearanceCell.Options.UseFont = True
        Me.COLDIDENTIFIER.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.COLDIDENTIFIER.AppearanceHeader.Options.UseFont = True
        Me.COLDIDENTIFIER.Caption = "Old Label Identifier"
        Me.COLDIDENTIFIER.FieldName = "COLDIDENTIFIER"
        Me.COLDIDENTIFIER.Name = "COLDIDENTIFIER"
        Me.COLDIDENTIFIER.OptionsColumn.AllowSize = False
        Me.COLDIDENTIFIER.OptionsColumn.FixedWidth = True
        Me.COLDIDENTIFIER.OptionsFilter.AllowFilter = False
        Me.COLDIDENTIFIER.Visible = True
        Me.COLDIDENTIFIER.VisibleIndex = 0
        Me.COLDIDENTIFIER.Width = 140
        '
        'CLABELIDENTIFIER
        '
        Me.CLABELIDENTIFIER.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CLABELIDENTIFIER.AppearanceCell.Options.UseFont = True
        Me.CLABELIDENTIFIER.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CLABELIDENTIFIER.AppearanceHeader.Options.UseFont = True
        Me.CLABELIDENTIFIER.Caption = "New Label Identifier"
        Me.CLABELIDENTIFIER.FieldName = "CLABELIDENTIFIER"
        Me.CLABELIDENTIFIER.Name = "CLABELIDENTIFIER"
        Me.CLABELIDENTIFIER.OptionsColumn.FixedWidth = True
        Me.CLABELIDENTIFIER.OptionsFilter.AllowFilter = False
        Me.CLABELIDENTIFIER.Visible = True
        Me.CLABELIDENTIFIER.VisibleIndex = 1
        Me.CLABELIDENTIFIER.Width = 140
        '
        'CDATATYPE
        '
        Me.CDATATYPE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CDATATYPE.AppearanceCell.Options.UseFont = True
        Me.CDATATYPE.AppearanceCell.Options.UseTextOptions = True
        Me.CDATATYPE.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.CDATATYPE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CDATATYPE.AppearanceHeader.Options.UseFont = True
        Me.CDATATYPE.Caption = "Data Type"
        Me.CDATATYPE.ColumnEdit = Me.RepositoryCcbocDatatype
        Me.CDATATYPE.FieldName = "CDATATYPE"
        Me.CDATATYPE.Name = "CDATATYPE"
        Me.CDATATYPE.OptionsColumn.FixedWidth = True
        Me.CDATATYPE.OptionsFilter.AllowFilter = False
        Me.CDATATYPE.Visible = True
        Me.CDATATYPE.VisibleIndex = 2
        Me.CDATATYPE.Width = 96
        '
        'RepositoryCcbocDatatype
        '
        Me.RepositoryCcbocDatatype.AutoHeight = False
        Me.RepositoryCcbocDatatype.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.DropDown)})
        Me.RepositoryCcbocDatatype.Name = "RepositoryCcbocDatatype"
        Me.RepositoryCcbocDatatype.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        '
        'NSTARTFROM
        '
        Me.NSTARTFROM.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NSTARTFROM.AppearanceCell.Options.UseFont = True
        Me.NSTARTFROM.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NSTARTFROM.AppearanceHeader.Options.UseFont = True
        Me.NSTARTFROM.Caption = "Start From"
        Me.NSTARTFROM.ColumnEdit = Me.RepositoryntxtStartFrom
        Me.NSTARTFROM.FieldName = "NSTARTFROM"
        Me.NSTARTFROM.Name = "NSTARTFROM"
        Me.NSTARTFROM.OptionsColumn.FixedWidth = True
        Me.NSTARTFROM.OptionsFilter.AllowFilter = False
        Me.NSTARTFROM.Visible = True
        Me.NSTARTFROM.VisibleIndex = 3
        Me.NSTARTFROM.Width = 80
        '
        'RepositoryntxtStartFrom
        '
        Me.RepositoryntxtStartFrom.Appearance.Options.UseTextOptions = True
        Me.RepositoryntxtStartFrom.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.RepositoryntxtStartFrom.AutoHeight = False
        Me.RepositoryntxtStartFrom.Mask.EditMask = "##########"
        Me.RepositoryntxtStartFrom.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.RepositoryntxtStartFrom.Mask.UseMaskAsDisplayFormat = True
        Me.RepositoryntxtStartFrom.MaxLength = 10
        Me.RepositoryntxtStartFrom.Name = "RepositoryntxtStartFrom"
        '
        'NENDTO
        '
        Me.NENDTO.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NENDTO.AppearanceCell.Options.UseFont = True
        Me.NENDTO.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NENDTO.AppearanceHeader.Options.UseFont = True
        Me.NENDTO.Caption = "End To"
        Me.NENDTO.ColumnEdit = Me.RepositoryntxtEndTo
        Me.NENDTO.FieldName = "NENDTO"
        Me.NENDTO.Name = "NENDTO"
        Me.NENDTO.OptionsColumn.FixedWidth = True
        Me.NENDTO.OptionsFilter.AllowFilter = False
        Me.NENDTO.Visible = True
        Me.NENDTO.VisibleIndex = 4
        Me.NENDTO.Width = 80
        '
        'RepositoryntxtEndTo
        '
        Me.RepositoryntxtEndTo.AutoHeight = False
        Me.RepositoryntxtEndTo.Mask.EditMask = "##########"
        Me.RepositoryntxtEndTo.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.RepositoryntxtEndTo.MaxLength = 10
        Me.RepositoryntxtEndTo.Name = "RepositoryntxtEndTo"
        '
        'DSTARTFROM
        '
        Me.DSTARTFROM.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DSTARTFROM.AppearanceCell.Options.UseFont = True
        Me.DSTARTFROM.AppearanceCell.Options.UseTextOptions = True
        Me.DSTARTFROM.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.DSTARTFROM.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DSTARTFROM.AppearanceHeader.Options.UseFont = True
        Me.DSTARTFROM.Caption = "Start Date"
        Me.DSTARTFROM.FieldName = "DSTARTFROM"
        Me.DSTARTFROM.Name = "DSTARTFROM"
        Me.DSTARTFROM.OptionsColumn.FixedWidth = True
        Me.DSTARTFROM.OptionsFilter.AllowFilter = False
        Me.DSTARTFROM.Visible = True
        Me.DSTARTFROM.VisibleIndex = 5
        Me.DSTARTFROM.Width = 100
        '
        'DENDFROM
        '
        Me.DENDFROM.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DENDFROM.AppearanceCell.Options.UseFont = True
        Me.DENDFROM.AppearanceCell.Options.UseTextOptions = True
        Me.DENDFROM.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.DENDFROM.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DENDFROM.AppearanceHeader.Options.UseFont = True
        Me.DENDFROM.Caption = "End Date"
        Me.DENDFROM.FieldName = "DENDFROM"
        Me.DENDFROM.Name = "DENDFROM"
        Me.DENDFROM.OptionsColumn.FixedWidth = True
        Me.DENDFROM.OptionsFilter.AllowFilter = False
        Me.DENDFROM.Visible = True
        Me.DENDFROM.VisibleIndex = 6
        Me.DENDFROM.Width = 100
        '
        'NLABEL
        '
        Me.NLABEL.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NLABEL.AppearanceCell.Options.UseFont = True
        Me.NLABEL.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NLABEL.AppearanceHeader.Options.UseFont = True
        Me.NLABEL.Caption = "LABEL"
        Me.NLABEL.FieldName = "NLABELNUMBER"
        Me.NLABEL.Name = "NLABEL"
        '
        'FIRMNUMBER
        '
        Me.FIRMNUMBER.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FIRMNUMBER.AppearanceCell.Options.UseFont = True
        Me.FIRMNUMBER.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FIRMNUMBER.AppearanceHeader.Options.UseFont = True
        Me.FIRMNUMBER.Caption = "FIRMNUMBER"
        Me.FIRMNUMBER.FieldName = "CFIRMNUMBER"
        Me.FIRMNUMBER.Name = "FIRMNUMBER"
        '
        'grConMasterLabel
        '
        Me.grConMasterLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConMasterLabel.Location = New System.Drawing.Point(2, 2)
        Me.grConMasterLabel.MainView = Me.grVwMasterLabel
        Me.grConMasterLabel.Name = "grConMasterLabel"
        Me.grConMasterLabel.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryCcbocDatatype, Me.RepositoryntxtStartFrom, Me.RepositoryntxtEndTo})
        Me.grConMasterLabel.Size = New System.Drawing.Size(829, 302)
        Me.grConMasterLabel.TabIndex = 223
        Me.grConMasterLabel.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwMasterLabel})
        '
        'pnlHeader
        '
        Me.pnlHeader.Controls.Add(Me.leldfirmname)
        Me.pnlHeader.Controls.Add(Me.ccboMasterSelection)
        Me.pnlHeader.Controls.Add(Me.LabelControl1)
        Me.pnlHeader.Controls.Add(Me.hleExit)
        Me.pnlHeader.Controls.Add(Me.hleSave)
        Me.pnlHeader.Controls.Add(Me.hleRefresh)
        Me.pnlHeader.Controls.Add(Me.lblMasterSelection)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(833, 37)
        Me.pnlHeader.TabIndex = 225
        '
        'leldfirmname
        '
        Me.leldfirmname.Location = New System.Drawing.Point(122, 7)
        Me.leldfirmname.Name = "leldfirmname"
        Me.leldfirmname.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leldfirmname.Properties.Appearance.Options.UseFont = True
        Me.leldfirmname.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.DropDown)})
        Me.leldfirmname.Properties.NullText = ""
        Me.leldfirmname.Size = New System.Drawing.Size(209, 24)
        Me.leldfirmname.TabIndex = 0
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Location = New System.Drawing.Point(5, 8)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(111, 18)
        Me.LabelControl1.StyleController = Me.stccLabelController
        Me.LabelControl1.TabIndex = 228
        Me.LabelControl1.Text = "LD Firm Number"
        '
        'hleExit
        '
        Me.hleExit.EditValue = "Exit"
        Me.hleExit.Location = New System.Drawing.Point(752, 3)
        Me.hleExit.Name = "hleExit"
        Me.hleExit.Properties.AllowFocused = False
        Me.hleExit.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.hleExit.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.hleExit.Properties.Appearance.ForeColor = System.Drawing.SystemColors.InfoText
        Me.hleExit.Properties.Appearance.Options.UseBackColor = True
        Me.hleExit.Properties.Appearance.Options.UseFont = True
        Me.hleExit.Properties.Appearance.Options.UseForeColor = True
        Me.hleExit.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.hleExit.Properties.Image = CType(resources.GetObject("hleExit.Properties.Image"), System.Drawing.Image)
        Me.hleExit.Size = New System.Drawing.Size(74, 30)
        Me.hleExit.TabIndex = 227
        Me.hleExit.ToolTip = "Exit"
        Me.hleExit.ToolTipController = Me.ToolTipController
        '
        'hleSave
        '
        Me.hleSave.EditValue = "Save"
        Me.hleSave.Location = New System.Drawing.Point(669, 3)
        Me.hleSave.Name = "hleSave"
        Me.hleSave.Properties.AllowFocused = False
        Me.hleSave.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.hleSave.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.hleSave.Properties.Appearance.ForeColor = System.Drawing.SystemColors.InfoText
        Me.hleSave.Properties.Appearance.Options.UseBackColor = True
        Me.hleSave.Properties.Appearance.Options.UseFont = True
        Me.hleSave.Properties.Appearance.Options.UseForeColor = True
        Me.hleSave.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.hleSave.Properties.Image = CType(resources.GetObject("hleSave.Properties.Image"), System.Drawing.Image)
        Me.hleSave.Size = New System.Drawing.Size(77, 30)
        Me.hleSave.TabIndex = 226
        Me.hleSave.ToolTip = "Save"
        Me.hleSave.ToolTipController = Me.ToolTipController
        '
        'hleRefresh
        '
        Me.hleRefresh.EditValue = "Refresh"
        Me.hleRefresh.Location = New System.Drawing.Point(563, 3)
        Me.hleRefresh.Name = "hleRefresh"
        Me.hleRefresh.Properties.AllowFocused = False
        Me.hleRefresh.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.hleRefresh.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.hleRefresh.Properties.Appearance.ForeColor = System.Drawing.SystemColors.InfoText
        Me.hleRefresh.Properties.Appearance.Options.UseBackColor = True
        Me.hleRefresh.Properties.Appearance.Options.UseFont = True
        Me.hleRefresh.Properties.Appearance.Options.UseForeColor = True
        Me.hleRefresh.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.hleRefresh.Properties.Image = CType(resources.GetObject("hleRefresh.Properties.Image"), System.Drawing.Image)
        Me.hleRefresh.Size = New System.Drawing.Size(101, 30)
        Me.hleRefresh.TabIndex = 225
        Me.hleRefresh.ToolTip = "Refresh"
        Me.hleRefresh.ToolTipController = Me.ToolTipController
        '
        'pnlFooter
        '
        Me.pnlFooter.Controls.Add(Me.grConMasterLabel)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFooter.Location = New System.Drawing.Point(0, 37)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(833, 306)
        Me.pnlFooter.TabIndex = 226
        '
        'frmMasterLabel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(833, 343)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlHeader)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmMasterLabel"
        Me.Text = "Master Label Identifier"
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgReInitializeBatch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ccboMasterSelection.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwMasterLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryCcbocDatatype, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryntxtStartFrom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryntxtEndTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConMasterLabel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        CType(Me.leldfirmname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.hleExit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.hleSave.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.hleRefresh.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlFooter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFooter.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
