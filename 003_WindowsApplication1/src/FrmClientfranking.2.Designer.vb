<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmClientfranking
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClientfranking))
        Me.gcDocumentProofDetails = New DevExpress.XtraEditors.GroupControl()
        Me.gcConClientFranking = New DevExpress.XtraGrid.GridControl()
        Me.grvwClientFranking = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CCLIENTCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CCLIENTNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DSENDDATE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepSendDate = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.DRECEIVEDDATE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DAGREMENTDATE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepRecdDate = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.NCOMMONCLIENTNUMBER = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepAgreementDate = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.BarMainMenu = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.imgClientfranking = New DevExpress.Utils.ImageCollection(Me.components)
        Me.pnDetails = New DevExpress.XtraEditors.PanelControl()
        Me.pnGrid = New DevExpress.XtraEditors.PanelControl()
        Me.grpDateDetails = New DevExpress.XtraEditors.GroupControl()
        Me.ddpFormEntryDateTo = New DevExpress.XtraEditors.DateEdit()
        Me.ddpFormEntryDate = New DevExpress.XtraEditors.DateEdit()
        Me.lblEntireDate = New DevExpress.XtraEditors.LabelControl()
        Me.nchkEntireDate = New DevExpress.XtraEditors.CheckEdit()
        Me.lblTo = New DevExpress.XtraEditors.LabelControl()
        Me.lblFormEntryDate = New DevExpress.XtraEditors.LabelControl()
        CType(Me.gcDocumentProofDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcDocumentProofDetails.SuspendLayout()
        CType(Me.gcConClientFranking, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwClientFranking, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepSendDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepSendDate.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepRecdDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepRecdDate.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepAgreementDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepAgreementDate.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgClientfranking, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnDetails.SuspendLayout()
        CType(Me.pnGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnGrid.SuspendLayout()
        CType(Me.grpDateDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDateDetails.SuspendLayout()
        CType(Me.ddpFormEntryDateTo.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpFormEntryDateTo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpFormEntryDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpFormEntryDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nchkEntireDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcDocumentProofDetails
        '
        Me.gcDocumentProofDetails.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gcDocumentProofDetails.Appearance.ForeColor = System.Drawing.Color.Blue
        Me.gcDocumentProofDetails.Appearance.Options.UseFont = True
        Me.gcDocumentProofDetails.Appearance.Options.UseForeColor = True
        Me.gcDocumentProofDetails.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gcDocumentProofDetails.AppearanceCaption.Options.UseFont = True
        Me.gcDocumentProofDetails.Controls.Add(Me.gcConClientFranking)
        Me.gcDocumentProofDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcDocumentProofDetails.Location = New System.Drawing.Point(2, 2)
        Me.gcDocumentProofDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gcDocumentProofDetails.Name = "gcDocumentProofDetails"
        Me.gcDocumentProofDetails.Size = New System.Drawing.Size(574, 269)
        Me.gcDocumentProofDetails.TabIndex = 4
        Me.gcDocumentProofDetails.Text = "Client Information"
        '
        'gcConClientFranking
        '
        Me.gcConClientFranking.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcConClientFranking.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gcConClientFranking.Location = New System.Drawing.Point(2, 21)
        Me.gcConClientFranking.MainView = Me.grvwClientFranking
        Me.gcConClientFranking.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gcConClientFranking.Name = "gcConClientFranking"
        Me.gcConClientFranking.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepSendDate, Me.RepRecdDate, Me.RepAgreementDate})
        Me.gcConClientFranking.Size = New System.Drawing.Size(570, 246)
        Me.gcConClientFranking.TabIndex = 0
        Me.gcConClientFranking.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwClientFranking})
        '
        'grvwClientFranking
        '
        Me.grvwClientFranking.ColumnPanelRowHeight = 25
        Me.grvwClientFranking.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CCLIENTCODE, Me.CCLIENTNAME, Me.DSENDDATE, Me.DRECEIVEDDATE, Me.DAGREMENTDATE, Me.NCOMMONCLIENTNUMBER})
        Me.grvwClientFranking.GridControl = Me.gcConClientFranking
        Me.grvwClientFranking.Name = "grvwClientFranking"
        Me.grvwClientFranking.OptionsFind.FindDelay = 100
        Me.grvwClientFranking.OptionsView.ShowGroupPanel = False
        '
        'CCLIENTCODE
        '
        Me.CCLIENTCODE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCLIENTCODE.AppearanceCell.Options.UseFont = True
        Me.CCLIENTCODE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCLIENTCODE.AppearanceHeader.Options.UseFont = True
        Me.CCLIENTCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CCLIENTCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCLIENTCODE.Caption = "Client Code"
        Me.CCLIENTCODE.FieldName = "CCLIENTCODE"
        Me.CCLIENTCODE.Name = "CCLIENTCODE"
        Me.CCLIENTCODE.OptionsColumn.AllowEdit = False
        Me.CCLIENTCODE.Visible = True
        Me.CCLIENTCODE.VisibleIndex = 0
        Me.CCLIENTCODE.Width = 87
        '
        'CCLIENTNAME
        '
        Me.CCLIENTNAME.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCLIENTNAME.AppearanceCell.Options.UseFont = True
        Me.CCLIENTNAME.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CCLIENTNAME.AppearanceHeader.Options.UseFont = True
        Me.CCLIENTNAME.AppearanceHeader.Options.UseTextOptions = True
        Me.CCLIENTNAME.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CCLIENTNAME.Caption = "Client Name"
        Me.CCLIENTNAME.FieldName = "CCLIENTNAME"
        Me.CCLIENTNAME.Name = "CCLIENTNAME"
        Me.CCLIENTNAME.OptionsColumn.AllowEdit = False
        Me.CCLIENTNAME.Visible = True
        Me.CCLIENTNAME.VisibleIndex = 1
        Me.CCLIENTNAME.Width = 276
        '
        'DSENDDATE
        '
        Me.DSENDDATE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DSENDDATE.AppearanceCell.Options.UseFont = True
        Me.DSENDDATE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DSENDDATE.AppearanceHeader.Options.UseFont = True
        Me.DSENDDATE.AppearanceHeader.Options.UseTextOptions = True
        Me.DSENDDATE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.DSENDDATE.Caption = "Send Date"
        Me.DSENDDATE.ColumnEdit = Me.RepSendDate
        Me.DSENDDATE.FieldName = "DSENDDATE"
        Me.DSENDDATE.Name = "DSENDDATE"
        Me.DSENDDATE.Visible = True
        Me.DSENDDATE.VisibleIndex = 2
        Me.DSENDDATE.Width = 116
        '
        'RepSendDate
        '
        Me.RepSendDate.AutoHeight = False
        Me.RepSendDate.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepSendDate.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepSendDate.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.RepSendDate.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.RepSendDate.EditFormat.FormatString = "dd/MM/yyyy"
        Me.RepSendDate.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.RepSendDate.Mask.EditMask = "dd/MM/yyyy"
        Me.RepSendDate.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.RepSendDate.Name = "RepSendDate"
        '
        'DRECEIVEDDATE
        '
        Me.DRECEIVEDDATE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DRECEIVEDDATE.AppearanceCell.Options.UseFont = True
        Me.DRECEIVEDDATE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DRECEIVEDDATE.AppearanceHeader.Options.UseFont = True
        Me.DRECEIVEDDATE.AppearanceHeader.Options.UseTextOptions = True
        Me.DRECEIVEDDATE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.DRECEIVEDDATE.Caption = "Recd. Date"
        Me.DRECEIVEDDATE.ColumnEdit = Me.RepSendDate
        Me.DRECEIVEDDATE.FieldName = "DRECEIVEDDATE"
        Me.DRECEIVEDDATE.Name = "DRECEIVEDDATE"
        Me.DRECEIVEDDATE.Visible = True
        Me.DRECEIVEDDATE.VisibleIndex = 3
        Me.DRECEIVEDDATE.Width = 116
        '
        'DAGREMENTDATE
        '
        Me.DAGREMENTDATE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DAGREMENTDATE.AppearanceCell.Options.UseFont = True
        Me.DAGREMENTDATE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DAGREMENTDATE.AppearanceHeader.Options.UseFont = True
        Me.DAGREMENTDATE.AppearanceHeader.Options.UseTextOptions = True
        Me.DAGREMENTDATE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.DAGREMENTDATE.Caption = "Agreement Date"
        Me.DAGREMENTDATE.ColumnEdit = Me.RepRecdDate
        Me.DAGREMENTDATE.FieldName = "DAGREMENTDATE"
        Me.DAGREMENTDATE.Name = "DAGREMENTDATE"
        Me.DAGREMENTDATE.Visible = True
        Me.DAGREMENTDATE.VisibleIndex = 4
        Me.DAGREMENTDATE.Width = 119
        '
        'RepRecdDate
        '
        Me.RepRecdDate.AutoHeight = False
        Me.RepRecdDate.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepRecdDate.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepRecdDate.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.RepRecdDate.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.RepRecdDate.EditFormat.FormatString = "dd/MM/yyyy"
        Me.RepRecdDate.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.RepRecdDate.Mask.EditMask = "dd/MM/yyyy"
        Me.RepRecdDate.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.RepRecdDate.Name = "RepRecdDate"
        '
        'NCOMMONCLIENTNUMBER
        '
        Me.NCOMMONCLIENTNUMBER.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NCOMMONCLIENTNUMBER.AppearanceCell.Options.UseFont = True
        Me.NCOMMONCLIENTNUMBER.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NCOMMONCLIENTNUMBER.AppearanceHeader.Options.UseFont = True
        Me.NCOMMONCLIENTNUMBER.Caption = "GridColumn1"
        Me.NCOMMONCLIENTNUMBER.FieldName = "NCOMMONCLIENTNUMBER"
        Me.NCOMMONCLIENTNUMBER.Name = "NCOMMONCLIENTNUMBER"
        '
        'RepAgreementDate
        '
        Me.RepAgreementDate.AutoHeight = False
        Me.RepAgreementDate.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepAgreementDate.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepAgreementDate.Mask.EditMask = ""
        Me.RepAgreementDate.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.None
        Me.RepAgreementDate.Name = "RepAgreementDate"
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'ToolTipController
        '
        Me.ToolTipController.InitialDelay = 1
        Me.ToolTipController.Rounded = True
        Me.ToolTipController.RoundRadius = 9
        Me.ToolTipController.ShowBeak = True
        Me.ToolTipController.ToolTipLocation = CType(11, DevExpress.Utils.ToolTipLocation)
        Me.ToolTipController.ToolTipType = CType(1, DevExpress.Utils.ToolTipType)
        '
        'brMainMenu
        '
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.BarMainMenu})
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Images = Me.ImageCollectionNew
        Me.brMainMenu.MaxItemId = 0
        Me.brMainMenu.ToolTipController = Me.ToolTipController
        '
        'BarMainMenu
        '
        Me.BarMainMenu.BarAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarMainMenu.BarAppearance.Normal.Options.UseFont = True
        Me.BarMainMenu.BarName = "Tools"
        Me.BarMainMenu.DockCol = 0
        Me.BarMainMenu.DockRow = 0
        Me.BarMainMenu.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.BarMainMenu.OptionsBar.RotateWhenVertical = False
        Me.BarMainMenu.OptionsBar.UseWholeRow = True
        Me.BarMainMenu.Text = "Tools"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(578, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 363)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(578, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 334)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(578, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 334)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.InsertGalleryImage("refresh_16x16.png", "images/actions/refresh_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/refresh_16x16.png"), 0)
        Me.ImageCollectionNew.Images.SetKeyName(0, "refresh_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(1, "saveall_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "sendxls_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(3, "findcustomers_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(4, "cancel_16x16.png")
        '
        'imgClientfranking
        '
        Me.imgClientfranking.ImageStream = CType(resources.GetObject("imgClientfranking.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgClientfranking.Images.SetKeyName(0, "REFRESH.png")
        Me.imgClientfranking.Images.SetKeyName(1, "SAVE.png")
        Me.imgClientfranking.Images.SetKeyName(2, "LD_EXCEL.png")
        Me.imgClientfranking.Images.SetKeyName(3, "LD_SEARCH.png")
        Me.imgClientfranking.Images.SetKeyName(4, "NEW EXIT 24-1.png")
        '
        'pnDetails
        '
        Me.pnDetails.Controls.Add(Me.grpDateDetails)
        Me.pnDetails.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnDetails.Location = New System.Drawing.Point(0, 29)
        Me.pnDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnDetails.Name = "pnDetails"
        Me.pnDetails.Size = New System.Drawing.Size(578, 61)
        Me.pnDetails.TabIndex = 12
        '
        'pnGrid
        '
        Me.pnGrid.Controls.Add(Me.gcDocumentProofDetails)
        Me.pnGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnGrid.Location = New System.Drawing.Point(0, 90)
        Me.pnGrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnGrid.Name = "pnGrid"
        Me.pnGrid.Size = New System.Drawing.Size(578, 273)
        Me.pnGrid.TabIndex = 13
        '
        'grpDateDetails
        '
        Me.grpDateDetails.Controls.Add(Me.ddpFormEntryDateTo)
        Me.grpDateDetails.Controls.Add(Me.ddpFormEntryDate)
        Me.grpDateDetails.Controls.Add(Me.lblEntireDate)
        Me.grpDateDetails.Controls.Add(Me.nchkEntireDate)
        Me.grpDateDetails.Controls.Add(Me.lblTo)
        Me.grpDateDetails.Controls.Add(Me.lblFormEntryDate)
        Me.grpDateDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpDateDetails.Location = New System.Drawing.Point(2, 2)
        Me.grpDateDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grpDateDetails.Name = "grpDateDetails"
        Me.grpDateDetails.Size = New System.Drawing.Size(574, 57)
        Me.grpDateDetails.TabIndex = 12
        '
        'ddpFormEntryDateTo
        '
        Me.ddpFormEntryDateTo.AllowDrop = True
        Me.ddpFormEntryDateTo.EditValue = New Date(2009, 12, 1, 18, 48, 4, 296)
        Me.ddpFormEntryDateTo.EnterMoveNextControl = True
        Me.ddpFormEntryDateTo.Location = New System.Drawing.Point(244, 26)
        Me.ddpFormEntryDateTo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddpFormEntryDateTo.Name = "ddpFormEntryDateTo"
        Me.ddpFormEntryDateTo.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpFormEntryDateTo.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpFormEntryDateTo.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.ddpFormEntryDateTo.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpFormEntryDateTo.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.ddpFormEntryDateTo.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpFormEntryDateTo.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.ddpFormEntryDateTo.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpFormEntryDateTo.Size = New System.Drawing.Size(117, 22)
        Me.ddpFormEntryDateTo.StyleController = Me.stccTextController
        Me.ddpFormEntryDateTo.TabIndex = 6
        '
        'ddpFormEntryDate
        '
        Me.ddpFormEntryDate.AllowDrop = True
        Me.ddpFormEntryDate.EditValue = New Date(2009, 12, 1, 18, 48, 4, 296)
        Me.ddpFormEntryDate.EnterMoveNextControl = True
        Me.ddpFormEntryDate.Location = New System.Drawing.Point(110, 26)
        Me.ddpFormEntryDate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddpFormEntryDate.Name = "ddpFormEntryDate"
        Me.ddpFormEntryDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpFormEntryDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpFormEntryDate.Properties.DisplayFormat.FormatString = "dd/MM/yyyy"
        Me.ddpFormEntryDate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpFormEntryDate.Properties.EditFormat.FormatString = "dd/MM/yyyy"
        Me.ddpFormEntryDate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.ddpFormEntryDate.Properties.Mask.EditMask = "dd/MM/yyyy"
        Me.ddpFormEntryDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpFormEntryDate.Size = New System.Drawing.Size(108, 22)
        Me.ddpFormEntryDate.StyleController = Me.stccTextController
        Me.ddpFormEntryDate.TabIndex = 5
        '
        'lblEntireDate
        '
        Me.lblEntireDate.Location = New System.Drawing.Point(6, 1)
        Me.lblEntireDate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblEntireDate.Name = "lblEntireDate"
        Me.lblEntireDate.Size = New System.Drawing.Size(70, 16)
        Me.lblEntireDate.StyleController = Me.stccLabelController
        Me.lblEntireDate.TabIndex = 0
        Me.lblEntireDate.Text = "Entire Date"
        '
        'nchkEntireDate
        '
        Me.nchkEntireDate.Location = New System.Drawing.Point(82, -1)
        Me.nchkEntireDate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.nchkEntireDate.Name = "nchkEntireDate"
        Me.nchkEntireDate.Properties.Caption = ""
        Me.nchkEntireDate.Size = New System.Drawing.Size(16, 19)
        Me.nchkEntireDate.StyleController = Me.stccTextController
        Me.nchkEntireDate.TabIndex = 4
        '
        'lblTo
        '
        Me.lblTo.Location = New System.Drawing.Point(224, 29)
        Me.lblTo.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(14, 16)
        Me.lblTo.StyleController = Me.stccLabelController
        Me.lblTo.TabIndex = 2
        Me.lblTo.Text = "To"
        '
        'lblFormEntryDate
        '
        Me.lblFormEntryDate.Location = New System.Drawing.Point(5, 29)
        Me.lblFormEntryDate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblFormEntryDate.Name = "lblFormEntryDate"
        Me.lblFormEntryDate.Size = New System.Drawing.Size(99, 16)
        Me.lblFormEntryDate.StyleController = Me.stccLabelController
        Me.lblFormEntryDate.TabIndex = 1
        Me.lblFormEntryDate.Text = "Form Entry Date"
        '
        'frmClientfranking
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(578, 363)
        Me.Controls.Add(Me.pnGrid)
        Me.Controls.Add(Me.pnDetails)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "frmClientfranking"
        Me.Text = "Franking Module : Client Form Send"
        CType(Me.gcDocumentProofDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcDocumentProofDetails.ResumeLayout(False)
        CType(Me.gcConClientFranking, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwClientFranking, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepSendDate.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepSendDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepRecdDate.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepRecdDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepAgreementDate.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepAgreementDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgClientfranking, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnDetails.ResumeLayout(False)
        CType(Me.pnGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnGrid.ResumeLayout(False)
        CType(Me.grpDateDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDateDetails.ResumeLayout(False)
        Me.grpDateDetails.PerformLayout()
        CType(Me.ddpFormEntryDateTo.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpFormEntryDateTo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpFormEntryDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpFormEntryDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nchkEntireDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private components As System.ComponentModel.IContainer
    Friend WithEvents gcDocumentProofDetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents gcConClientFranking As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwClientFranking As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents BarMainMenu As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents imgClientfranking As DevExpress.Utils.ImageCollection
    Friend WithEvents ToolTipController As DevExpress.Utils.ToolTipController
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents pnGrid As DevExpress.XtraEditors.PanelControl
    Friend WithEvents pnDetails As DevExpress.XtraEditors.PanelControl
    Friend WithEvents CCLIENTCODE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents CCLIENTNAME As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DSENDDATE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DRECEIVEDDATE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents DAGREMENTDATE As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepSendDate As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents RepRecdDate As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents RepAgreementDate As DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
    Friend WithEvents NCOMMONCLIENTNUMBER As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents grpDateDetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ddpFormEntryDateTo As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ddpFormEntryDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents lblEntireDate As DevExpress.XtraEditors.LabelControl
    Friend WithEvents nchkEntireDate As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblTo As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblFormEntryDate As DevExpress.XtraEditors.LabelControl
End Class
