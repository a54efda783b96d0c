Partial Class frmUser
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUser))
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.imgCreateUser = New DevExpress.Utils.ImageCollection(Me.components)
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stccCheckController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.grConUser = New DevExpress.XtraGrid.GridControl()
        Me.grVwUser = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CROLECODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CROLEDESCRIPTION = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NSELECTED = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Repochkuserrole = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.ctxtUserName = New DevExpress.XtraEditors.TextEdit()
        Me.lblUserName = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtPassword = New DevExpress.XtraEditors.TextEdit()
        Me.lblPassword = New DevExpress.XtraEditors.LabelControl()
        Me.lblUserLevel = New DevExpress.XtraEditors.LabelControl()
        Me.lblReEnterPassword = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtReEnterPassword = New DevExpress.XtraEditors.TextEdit()
        Me.chkResetPassword = New DevExpress.XtraEditors.CheckEdit()
        Me.chkCCMAdminRole = New DevExpress.XtraEditors.CheckEdit()
        Me.pnlRolesProfile = New DevExpress.XtraEditors.PanelControl()
        Me.cmdSetRoles = New DevExpress.XtraEditors.SimpleButton()
        Me.lblUserID = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtSetRolesUserID = New DevExpress.XtraEditors.TextEdit()
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.ccboUserLevel = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.lblRolesProfile = New DevExpress.XtraEditors.LabelControl()
        Me.pnlHeader = New DevExpress.XtraEditors.PanelControl()
        Me.GrpUserInformation = New DevExpress.XtraEditors.GroupControl()
        Me.ctxtMobileNo = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.chkBranchLoginAsHO = New DevExpress.XtraEditors.CheckEdit()
        Me.chkunmaskeddata = New DevExpress.XtraEditors.CheckEdit()
        Me.ctxtDesignation = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtuseremail = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.chkLockUnlock = New DevExpress.XtraEditors.CheckEdit()
        Me.pnlFooter = New DevExpress.XtraEditors.PanelControl()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgCreateUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccCheckController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwUser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repochkuserrole, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtUserName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtReEnterPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkResetPassword.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkCCMAdminRole.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlRolesProfile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlRolesProfile.SuspendLayout()
        CType(Me.ctxtSetRolesUserID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ccboUserLevel.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHeader.SuspendLayout()
        CType(Me.GrpUserInformation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpUserInformation.SuspendLayout()
        CType(Me.ctxtMobileNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkBranchLoginAsHO.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkunmaskeddata.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtDesignation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtuseremail.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkLockUnlock.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlFooter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFooter.SuspendLayout()
        Me.SuspendLayout()
        '
        'brMainMenu
        '
        Me.brMainMenu.AllowCustomization = False
        Me.brMainMenu.AllowQuickCustomization = False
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
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "User Master "
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(549, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 396)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(549, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 367)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(549, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 367)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "add_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(1, "edit_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "delete_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(3, "saveall_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(4, "sendxls_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(5, "findcustomers_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(6, "viewonweb_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(7, "cancel_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("print_16x16.png", "images/print/print_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/print/print_16x16.png"), 8)
        Me.ImageCollectionNew.Images.SetKeyName(8, "print_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("refresh_16x16.png", "images/actions/refresh_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/refresh_16x16.png"), 9)
        Me.ImageCollectionNew.Images.SetKeyName(9, "refresh_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("assignto_16x16.png", "images/people/assignto_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/people/assignto_16x16.png"), 10)
        Me.ImageCollectionNew.Images.SetKeyName(10, "assignto_16x16.png")
        '
        'imgCreateUser
        '
        Me.imgCreateUser.ImageStream = CType(resources.GetObject("imgCreateUser.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgCreateUser.Images.SetKeyName(0, "ADD.png")
        Me.imgCreateUser.Images.SetKeyName(1, "EDIT.png")
        Me.imgCreateUser.Images.SetKeyName(2, "DELETE.png")
        Me.imgCreateUser.Images.SetKeyName(3, "SAVE.png")
        Me.imgCreateUser.Images.SetKeyName(4, "LD_EXCEL.png")
        Me.imgCreateUser.Images.SetKeyName(5, "SEARCH.png")
        Me.imgCreateUser.Images.SetKeyName(6, "LD_Browse.png")
        Me.imgCreateUser.Images.SetKeyName(7, "NEW EXIT 24-1.png")
        Me.imgCreateUser.Images.SetKeyName(8, "PRINTER.png")
        Me.imgCreateUser.Images.SetKeyName(9, "REFRESH.png")
        Me.imgCreateUser.Images.SetKeyName(10, "LD_role.jpg")
        '
        'DxErrorProvider
        '
        Me.DxErrorProvider.ContainerControl = Me
        '
        'DxValidationProvider
        '
        Me.DxValidationProvider.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Manual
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
        'stccCheckController
        '
        Me.stccCheckController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.Appearance.Options.UseFont = True
        Me.stccCheckController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.AppearanceDisabled.Options.UseFont = True
        Me.stccCheckController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.AppearanceDropDown.Options.UseFont = True
        Me.stccCheckController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.stccCheckController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccCheckController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stccCheckController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.AppearanceFocused.ForeColor = System.Drawing.Color.Blue
        Me.stccCheckController.AppearanceFocused.Options.UseFont = True
        Me.stccCheckController.AppearanceFocused.Options.UseForeColor = True
        Me.stccCheckController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccCheckController.AppearanceReadOnly.Options.UseFont = True
        Me.stccCheckController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'ToolTipController
        '
        Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.RightCenter
        Me.ToolTipController.ToolTipType = DevExpress.Utils.ToolTipType.Standard
        '
        'grConUser
        '
        Me.grConUser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConUser.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConUser.Location = New System.Drawing.Point(2, 2)
        Me.grConUser.MainView = Me.grVwUser
        Me.grConUser.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConUser.Name = "grConUser"
        Me.grConUser.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.Repochkuserrole})
        Me.grConUser.Size = New System.Drawing.Size(545, 170)
        Me.grConUser.TabIndex = 211
        Me.grConUser.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwUser})
        '
        'grVwUser
        '
        Me.grVwUser.AppearancePrint.HeaderPanel.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grVwUser.AppearancePrint.HeaderPanel.Options.UseFont = True
        Me.grVwUser.ColumnPanelRowHeight = 30
        Me.grVwUser.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CROLECODE, Me.CROLEDESCRIPTION, Me.NSELECTED})
        Me.grVwUser.CustomizationFormBounds = New System.Drawing.Rectangle(807, 419, 208, 195)
        Me.grVwUser.GridControl = Me.grConUser
        Me.grVwUser.Name = "grVwUser"
        Me.grVwUser.OptionsCustomization.AllowColumnMoving = False
        Me.grVwUser.OptionsCustomization.AllowGroup = False
        Me.grVwUser.OptionsMenu.EnableColumnMenu = False
        Me.grVwUser.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grVwUser.OptionsView.ShowGroupPanel = False
        Me.grVwUser.RowHeight = 22
        '
        'CROLECODE
        '
        Me.CROLECODE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CROLECODE.AppearanceCell.Options.UseFont = True
        Me.CROLECODE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CROLECODE.AppearanceHeader.Options.UseFont = True
        Me.CROLECODE.Caption = "Role Code"
        Me.CROLECODE.FieldName = "CROLECODE"
        Me.CROLECODE.Name = "CROLECODE"
        '
        'CROLEDESCRIPTION
        '
        Me.CROLEDESCRIPTION.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CROLEDESCRIPTION.AppearanceCell.Options.UseFont = True
        Me.CROLEDESCRIPTION.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CROLEDESCRIPTION.AppearanceHeader.Options.UseFont = True
        Me.CROLEDESCRIPTION.AppearanceHeader.Options.UseTextOptions = True
        Me.CROLEDESCRIPTION.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CROLEDESCRIPTION.Caption = "Roles Names"
        Me.CROLEDESCRIPTION.FieldName = "CROLEDESCRIPTION"
        Me.CROLEDESCRIPTION.Name = "CROLEDESCRIPTION"
        Me.CROLEDESCRIPTION.OptionsColumn.AllowSize = False
        Me.CROLEDESCRIPTION.OptionsFilter.AllowFilter = False
        Me.CROLEDESCRIPTION.Visible = True
        Me.CROLEDESCRIPTION.VisibleIndex = 0
        Me.CROLEDESCRIPTION.Width = 349
        '
        'NSELECTED
        '
        Me.NSELECTED.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NSELECTED.AppearanceCell.Options.UseFont = True
        Me.NSELECTED.AppearanceCell.Options.UseTextOptions = True
        Me.NSELECTED.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.NSELECTED.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NSELECTED.AppearanceHeader.Options.UseFont = True
        Me.NSELECTED.AppearanceHeader.Options.UseTextOptions = True
        Me.NSELECTED.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.NSELECTED.Caption = "Grant"
        Me.NSELECTED.ColumnEdit = Me.Repochkuserrole
        Me.NSELECTED.FieldName = "NSELECTED"
        Me.NSELECTED.Name = "NSELECTED"
        Me.NSELECTED.OptionsColumn.AllowSize = False
        Me.NSELECTED.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.NSELECTED.OptionsFilter.AllowFilter = False
        Me.NSELECTED.Visible = True
        Me.NSELECTED.VisibleIndex = 1
        Me.NSELECTED.Width = 118
        '
        'Repochkuserrole
        '
        Me.Repochkuserrole.AutoHeight = False
        Me.Repochkuserrole.Caption = "Check"
        Me.Repochkuserrole.Name = "Repochkuserrole"
        Me.Repochkuserrole.ValueChecked = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Repochkuserrole.ValueGrayed = New Decimal(New Integer() {0, 0, 0, 0})
        Me.Repochkuserrole.ValueUnchecked = New Decimal(New Integer() {0, 0, 0, 0})
        '
        'ctxtUserName
        '
        Me.ctxtUserName.EnterMoveNextControl = True
        Me.ctxtUserName.Location = New System.Drawing.Point(119, 24)
        Me.ctxtUserName.Name = "ctxtUserName"
        Me.ctxtUserName.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtUserName.Properties.Appearance.Options.UseFont = True
        Me.ctxtUserName.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtUserName.Properties.AppearanceDisabled.Options.UseFont = True
        Me.ctxtUserName.Properties.AppearanceFocused.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtUserName.Properties.AppearanceFocused.Options.UseFont = True
        Me.ctxtUserName.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtUserName.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.ctxtUserName.Properties.AutoHeight = False
        Me.ctxtUserName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtUserName.Properties.MaxLength = 10
        Me.ctxtUserName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ctxtUserName.Size = New System.Drawing.Size(104, 19)
        Me.ctxtUserName.StyleController = Me.stccTextController
        Me.ctxtUserName.TabIndex = 0
        '
        'lblUserName
        '
        Me.lblUserName.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserName.Appearance.Options.UseFont = True
        Me.lblUserName.Location = New System.Drawing.Point(9, 23)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(28, 14)
        Me.lblUserName.StyleController = Me.stccLabelController
        Me.lblUserName.TabIndex = 0
        Me.lblUserName.Text = "Name"
        '
        'ctxtPassword
        '
        Me.ctxtPassword.EnterMoveNextControl = True
        Me.ctxtPassword.Location = New System.Drawing.Point(119, 44)
        Me.ctxtPassword.Name = "ctxtPassword"
        Me.ctxtPassword.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtPassword.Properties.Appearance.Options.UseFont = True
        Me.ctxtPassword.Properties.AutoHeight = False
        Me.ctxtPassword.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtPassword.Properties.MaxLength = 10
        Me.ctxtPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.ctxtPassword.Size = New System.Drawing.Size(104, 19)
        Me.ctxtPassword.StyleController = Me.stccTextController
        Me.ctxtPassword.TabIndex = 1
        Me.ctxtPassword.Tag = "First Name"
        '
        'lblPassword
        '
        Me.lblPassword.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPassword.Appearance.Options.UseFont = True
        Me.lblPassword.Location = New System.Drawing.Point(9, 44)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(46, 14)
        Me.lblPassword.StyleController = Me.stccLabelController
        Me.lblPassword.TabIndex = 190
        Me.lblPassword.Text = "Password"
        '
        'lblUserLevel
        '
        Me.lblUserLevel.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserLevel.Appearance.Options.UseFont = True
        Me.lblUserLevel.Location = New System.Drawing.Point(9, 86)
        Me.lblUserLevel.Name = "lblUserLevel"
        Me.lblUserLevel.Size = New System.Drawing.Size(51, 14)
        Me.lblUserLevel.StyleController = Me.stccLabelController
        Me.lblUserLevel.TabIndex = 191
        Me.lblUserLevel.Text = "User Level"
        '
        'lblReEnterPassword
        '
        Me.lblReEnterPassword.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblReEnterPassword.Appearance.Options.UseFont = True
        Me.lblReEnterPassword.Location = New System.Drawing.Point(9, 65)
        Me.lblReEnterPassword.Name = "lblReEnterPassword"
        Me.lblReEnterPassword.Size = New System.Drawing.Size(92, 14)
        Me.lblReEnterPassword.StyleController = Me.stccLabelController
        Me.lblReEnterPassword.TabIndex = 237
        Me.lblReEnterPassword.Text = "Re Enter Password"
        '
        'ctxtReEnterPassword
        '
        Me.ctxtReEnterPassword.EnterMoveNextControl = True
        Me.ctxtReEnterPassword.Location = New System.Drawing.Point(119, 64)
        Me.ctxtReEnterPassword.Name = "ctxtReEnterPassword"
        Me.ctxtReEnterPassword.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtReEnterPassword.Properties.Appearance.Options.UseFont = True
        Me.ctxtReEnterPassword.Properties.AutoHeight = False
        Me.ctxtReEnterPassword.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtReEnterPassword.Properties.MaxLength = 10
        Me.ctxtReEnterPassword.Properties.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.ctxtReEnterPassword.Size = New System.Drawing.Size(104, 19)
        Me.ctxtReEnterPassword.StyleController = Me.stccTextController
        Me.ctxtReEnterPassword.TabIndex = 2
        Me.ctxtReEnterPassword.Tag = "First Name"
        '
        'chkResetPassword
        '
        Me.chkResetPassword.Location = New System.Drawing.Point(231, 24)
        Me.chkResetPassword.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkResetPassword.Name = "chkResetPassword"
        Me.chkResetPassword.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.chkResetPassword.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkResetPassword.Properties.Appearance.Options.UseBackColor = True
        Me.chkResetPassword.Properties.Appearance.Options.UseFont = True
        Me.chkResetPassword.Properties.Caption = "Reset Password"
        Me.chkResetPassword.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.chkResetPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkResetPassword.Size = New System.Drawing.Size(105, 19)
        Me.chkResetPassword.StyleController = Me.stccCheckController
        Me.chkResetPassword.TabIndex = 4
        '
        'chkCCMAdminRole
        '
        Me.chkCCMAdminRole.Location = New System.Drawing.Point(8, 156)
        Me.chkCCMAdminRole.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkCCMAdminRole.Name = "chkCCMAdminRole"
        Me.chkCCMAdminRole.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.chkCCMAdminRole.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCCMAdminRole.Properties.Appearance.Options.UseBackColor = True
        Me.chkCCMAdminRole.Properties.Appearance.Options.UseFont = True
        Me.chkCCMAdminRole.Properties.Caption = "CCM Admin Role"
        Me.chkCCMAdminRole.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.chkCCMAdminRole.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkCCMAdminRole.Size = New System.Drawing.Size(115, 19)
        Me.chkCCMAdminRole.StyleController = Me.stccCheckController
        Me.chkCCMAdminRole.TabIndex = 5
        '
        'pnlRolesProfile
        '
        Me.pnlRolesProfile.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnlRolesProfile.Appearance.Options.UseBackColor = True
        Me.pnlRolesProfile.Controls.Add(Me.cmdSetRoles)
        Me.pnlRolesProfile.Controls.Add(Me.lblUserID)
        Me.pnlRolesProfile.Controls.Add(Me.ctxtSetRolesUserID)
        Me.pnlRolesProfile.Location = New System.Drawing.Point(232, 74)
        Me.pnlRolesProfile.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlRolesProfile.Name = "pnlRolesProfile"
        Me.pnlRolesProfile.Size = New System.Drawing.Size(185, 29)
        Me.pnlRolesProfile.TabIndex = 211
        '
        'cmdSetRoles
        '
        Me.cmdSetRoles.ImageOptions.ImageIndex = 10
        Me.cmdSetRoles.ImageOptions.ImageList = Me.imgCreateUser
        Me.cmdSetRoles.Location = New System.Drawing.Point(161, 8)
        Me.cmdSetRoles.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdSetRoles.Name = "cmdSetRoles"
        Me.cmdSetRoles.Size = New System.Drawing.Size(20, 18)
        Me.cmdSetRoles.TabIndex = 213
        '
        'lblUserID
        '
        Me.lblUserID.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserID.Appearance.Options.UseFont = True
        Me.lblUserID.Location = New System.Drawing.Point(10, 9)
        Me.lblUserID.Name = "lblUserID"
        Me.lblUserID.Size = New System.Drawing.Size(36, 14)
        Me.lblUserID.StyleController = Me.stccLabelController
        Me.lblUserID.TabIndex = 212
        Me.lblUserID.Text = "User ID"
        '
        'ctxtSetRolesUserID
        '
        Me.ctxtSetRolesUserID.EnterMoveNextControl = True
        Me.ctxtSetRolesUserID.Location = New System.Drawing.Point(58, 6)
        Me.ctxtSetRolesUserID.Name = "ctxtSetRolesUserID"
        Me.ctxtSetRolesUserID.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtSetRolesUserID.Properties.Appearance.Options.UseFont = True
        Me.ctxtSetRolesUserID.Properties.AutoHeight = False
        Me.ctxtSetRolesUserID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtSetRolesUserID.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtSetRolesUserID.Properties.MaxLength = 50
        Me.ctxtSetRolesUserID.Size = New System.Drawing.Size(99, 19)
        Me.ctxtSetRolesUserID.StyleController = Me.stccTextController
        Me.ctxtSetRolesUserID.TabIndex = 0
        Me.ctxtSetRolesUserID.Tag = "First Name"
        '
        'DNFillDisplay
        '
        Me.DNFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.DNFillDisplay.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DNFillDisplay.Appearance.ForeColor = System.Drawing.Color.Black
        Me.DNFillDisplay.Appearance.Options.UseBackColor = True
        Me.DNFillDisplay.Appearance.Options.UseFont = True
        Me.DNFillDisplay.Appearance.Options.UseForeColor = True
        Me.DNFillDisplay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.DNFillDisplay.Buttons.Append.Visible = False
        Me.DNFillDisplay.Buttons.CancelEdit.Visible = False
        Me.DNFillDisplay.Buttons.EndEdit.Visible = False
        Me.DNFillDisplay.Buttons.NextPage.Visible = False
        Me.DNFillDisplay.Buttons.PrevPage.Visible = False
        Me.DNFillDisplay.Buttons.Remove.Visible = False
        Me.DNFillDisplay.Location = New System.Drawing.Point(274, -2)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(181, 22)
        Me.DNFillDisplay.StyleController = Me.stccTextController
        Me.DNFillDisplay.TabIndex = 232
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.[End]
        Me.DNFillDisplay.TextStringFormat = "{0}/{1}"
        '
        'ccboUserLevel
        '
        Me.ccboUserLevel.Location = New System.Drawing.Point(119, 84)
        Me.ccboUserLevel.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ccboUserLevel.Name = "ccboUserLevel"
        Me.ccboUserLevel.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ccboUserLevel.Properties.Appearance.Options.UseFont = True
        Me.ccboUserLevel.Properties.AutoHeight = False
        Me.ccboUserLevel.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ccboUserLevel.Properties.ImmediatePopup = True
        Me.ccboUserLevel.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.ccboUserLevel.Size = New System.Drawing.Size(104, 19)
        Me.ccboUserLevel.StyleController = Me.stccTextController
        Me.ccboUserLevel.TabIndex = 3
        '
        'lblRolesProfile
        '
        Me.lblRolesProfile.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRolesProfile.Appearance.Options.UseFont = True
        Me.lblRolesProfile.Location = New System.Drawing.Point(243, 50)
        Me.lblRolesProfile.Name = "lblRolesProfile"
        Me.lblRolesProfile.Size = New System.Drawing.Size(73, 14)
        Me.lblRolesProfile.StyleController = Me.stccLabelController
        Me.lblRolesProfile.TabIndex = 241
        Me.lblRolesProfile.Text = "  Roles Profile  "
        '
        'pnlHeader
        '
        Me.pnlHeader.Controls.Add(Me.GrpUserInformation)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 29)
        Me.pnlHeader.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(549, 193)
        Me.pnlHeader.TabIndex = 212
        '
        'GrpUserInformation
        '
        Me.GrpUserInformation.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpUserInformation.Appearance.Options.UseFont = True
        Me.GrpUserInformation.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpUserInformation.AppearanceCaption.Options.UseFont = True
        Me.GrpUserInformation.Controls.Add(Me.ctxtMobileNo)
        Me.GrpUserInformation.Controls.Add(Me.LabelControl3)
        Me.GrpUserInformation.Controls.Add(Me.chkBranchLoginAsHO)
        Me.GrpUserInformation.Controls.Add(Me.chkunmaskeddata)
        Me.GrpUserInformation.Controls.Add(Me.ctxtDesignation)
        Me.GrpUserInformation.Controls.Add(Me.LabelControl2)
        Me.GrpUserInformation.Controls.Add(Me.ctxtuseremail)
        Me.GrpUserInformation.Controls.Add(Me.LabelControl1)
        Me.GrpUserInformation.Controls.Add(Me.chkLockUnlock)
        Me.GrpUserInformation.Controls.Add(Me.lblRolesProfile)
        Me.GrpUserInformation.Controls.Add(Me.ccboUserLevel)
        Me.GrpUserInformation.Controls.Add(Me.DNFillDisplay)
        Me.GrpUserInformation.Controls.Add(Me.pnlRolesProfile)
        Me.GrpUserInformation.Controls.Add(Me.chkCCMAdminRole)
        Me.GrpUserInformation.Controls.Add(Me.chkResetPassword)
        Me.GrpUserInformation.Controls.Add(Me.ctxtReEnterPassword)
        Me.GrpUserInformation.Controls.Add(Me.lblReEnterPassword)
        Me.GrpUserInformation.Controls.Add(Me.lblUserLevel)
        Me.GrpUserInformation.Controls.Add(Me.lblPassword)
        Me.GrpUserInformation.Controls.Add(Me.ctxtPassword)
        Me.GrpUserInformation.Controls.Add(Me.lblUserName)
        Me.GrpUserInformation.Controls.Add(Me.ctxtUserName)
        Me.GrpUserInformation.Location = New System.Drawing.Point(3, 2)
        Me.GrpUserInformation.Name = "GrpUserInformation"
        Me.GrpUserInformation.Size = New System.Drawing.Size(541, 186)
        Me.GrpUserInformation.TabIndex = 0
        Me.GrpUserInformation.Text = "User Information"
        '
        'ctxtMobileNo
        '
        Me.ctxtMobileNo.EnterMoveNextControl = True
        Me.ctxtMobileNo.Location = New System.Drawing.Point(290, 127)
        Me.ctxtMobileNo.Name = "ctxtMobileNo"
        Me.ctxtMobileNo.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtMobileNo.Properties.Appearance.Options.UseFont = True
        Me.ctxtMobileNo.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtMobileNo.Properties.AppearanceDisabled.Options.UseFont = True
        Me.ctxtMobileNo.Properties.AppearanceFocused.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtMobileNo.Properties.AppearanceFocused.Options.UseFont = True
        Me.ctxtMobileNo.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtMobileNo.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.ctxtMobileNo.Properties.AutoHeight = False
        Me.ctxtMobileNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtMobileNo.Properties.MaxLength = 12
        Me.ctxtMobileNo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ctxtMobileNo.Size = New System.Drawing.Size(127, 19)
        Me.ctxtMobileNo.StyleController = Me.stccTextController
        Me.ctxtMobileNo.TabIndex = 252
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Location = New System.Drawing.Point(242, 129)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(33, 14)
        Me.LabelControl3.TabIndex = 251
        Me.LabelControl3.Text = "Mobile"
        '
        'chkBranchLoginAsHO
        '
        Me.chkBranchLoginAsHO.Location = New System.Drawing.Point(384, 156)
        Me.chkBranchLoginAsHO.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkBranchLoginAsHO.Name = "chkBranchLoginAsHO"
        Me.chkBranchLoginAsHO.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.chkBranchLoginAsHO.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkBranchLoginAsHO.Properties.Appearance.Options.UseBackColor = True
        Me.chkBranchLoginAsHO.Properties.Appearance.Options.UseFont = True
        Me.chkBranchLoginAsHO.Properties.Caption = "Branch Login As H.O."
        Me.chkBranchLoginAsHO.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.chkBranchLoginAsHO.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkBranchLoginAsHO.Size = New System.Drawing.Size(136, 19)
        Me.chkBranchLoginAsHO.StyleController = Me.stccCheckController
        Me.chkBranchLoginAsHO.TabIndex = 250
        '
        'chkunmaskeddata
        '
        Me.chkunmaskeddata.Location = New System.Drawing.Point(242, 157)
        Me.chkunmaskeddata.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkunmaskeddata.Name = "chkunmaskeddata"
        Me.chkunmaskeddata.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.chkunmaskeddata.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkunmaskeddata.Properties.Appearance.Options.UseBackColor = True
        Me.chkunmaskeddata.Properties.Appearance.Options.UseFont = True
        Me.chkunmaskeddata.Properties.Caption = "Show UnMasked Data"
        Me.chkunmaskeddata.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.chkunmaskeddata.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkunmaskeddata.Size = New System.Drawing.Size(136, 19)
        Me.chkunmaskeddata.StyleController = Me.stccCheckController
        Me.chkunmaskeddata.TabIndex = 249
        '
        'ctxtDesignation
        '
        Me.ctxtDesignation.EnterMoveNextControl = True
        Me.ctxtDesignation.Location = New System.Drawing.Point(119, 127)
        Me.ctxtDesignation.Name = "ctxtDesignation"
        Me.ctxtDesignation.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtDesignation.Properties.Appearance.Options.UseFont = True
        Me.ctxtDesignation.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtDesignation.Properties.AppearanceDisabled.Options.UseFont = True
        Me.ctxtDesignation.Properties.AppearanceFocused.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtDesignation.Properties.AppearanceFocused.Options.UseFont = True
        Me.ctxtDesignation.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtDesignation.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.ctxtDesignation.Properties.AutoHeight = False
        Me.ctxtDesignation.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtDesignation.Properties.MaxLength = 50
        Me.ctxtDesignation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ctxtDesignation.Size = New System.Drawing.Size(104, 19)
        Me.ctxtDesignation.StyleController = Me.stccTextController
        Me.ctxtDesignation.TabIndex = 248
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Location = New System.Drawing.Point(10, 129)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(60, 14)
        Me.LabelControl2.TabIndex = 247
        Me.LabelControl2.Text = "Designation"
        '
        'ctxtuseremail
        '
        Me.ctxtuseremail.EnterMoveNextControl = True
        Me.ctxtuseremail.Location = New System.Drawing.Point(119, 105)
        Me.ctxtuseremail.Name = "ctxtuseremail"
        Me.ctxtuseremail.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtuseremail.Properties.Appearance.Options.UseFont = True
        Me.ctxtuseremail.Properties.AppearanceDisabled.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtuseremail.Properties.AppearanceDisabled.Options.UseFont = True
        Me.ctxtuseremail.Properties.AppearanceFocused.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtuseremail.Properties.AppearanceFocused.Options.UseFont = True
        Me.ctxtuseremail.Properties.AppearanceReadOnly.Font = New System.Drawing.Font("Times New Roman", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtuseremail.Properties.AppearanceReadOnly.Options.UseFont = True
        Me.ctxtuseremail.Properties.AutoHeight = False
        Me.ctxtuseremail.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.ctxtuseremail.Properties.MaxLength = 100
        Me.ctxtuseremail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ctxtuseremail.Size = New System.Drawing.Size(298, 19)
        Me.ctxtuseremail.StyleController = Me.stccTextController
        Me.ctxtuseremail.TabIndex = 246
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(10, 107)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(66, 14)
        Me.LabelControl1.TabIndex = 245
        Me.LabelControl1.Text = "User Email ID"
        '
        'chkLockUnlock
        '
        Me.chkLockUnlock.Location = New System.Drawing.Point(120, 157)
        Me.chkLockUnlock.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkLockUnlock.Name = "chkLockUnlock"
        Me.chkLockUnlock.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.chkLockUnlock.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLockUnlock.Properties.Appearance.Options.UseBackColor = True
        Me.chkLockUnlock.Properties.Appearance.Options.UseFont = True
        Me.chkLockUnlock.Properties.Caption = "User Lock/Unlock"
        Me.chkLockUnlock.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.[Default]
        Me.chkLockUnlock.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkLockUnlock.Size = New System.Drawing.Size(115, 19)
        Me.chkLockUnlock.StyleController = Me.stccCheckController
        Me.chkLockUnlock.TabIndex = 243
        '
        'pnlFooter
        '
        Me.pnlFooter.Controls.Add(Me.grConUser)
        Me.pnlFooter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFooter.Location = New System.Drawing.Point(0, 222)
        Me.pnlFooter.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlFooter.Name = "pnlFooter"
        Me.pnlFooter.Size = New System.Drawing.Size(549, 174)
        Me.pnlFooter.TabIndex = 213
        '
        'frmUser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(549, 396)
        Me.Controls.Add(Me.pnlFooter)
        Me.Controls.Add(Me.pnlHeader)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "frmUser"
        Me.Text = "Creating Users and Assigning Roles"
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgCreateUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccCheckController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwUser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repochkuserrole, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtUserName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtReEnterPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkResetPassword.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkCCMAdminRole.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlRolesProfile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRolesProfile.ResumeLayout(False)
        Me.pnlRolesProfile.PerformLayout()
        CType(Me.ctxtSetRolesUserID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ccboUserLevel.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHeader.ResumeLayout(False)
        CType(Me.GrpUserInformation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpUserInformation.ResumeLayout(False)
        Me.GrpUserInformation.PerformLayout()
        CType(Me.ctxtMobileNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkBranchLoginAsHO.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkunmaskeddata.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtDesignation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtuseremail.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkLockUnlock.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlFooter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFooter.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
