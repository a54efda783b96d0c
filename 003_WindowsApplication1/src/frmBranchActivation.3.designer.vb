Partial Class frmBranchActivation
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBranchActivation))
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.RepositoryItemComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.RepositoryItemComboBox3 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.imgBranchActivation = New DevExpress.Utils.ImageCollection(Me.components)
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.GrpBranchActivation = New DevExpress.XtraEditors.GroupControl()
        Me.lbllogintype = New DevExpress.XtraEditors.LabelControl()
        Me.cboLoginType = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cTxtUserCreatedAS = New DevExpress.XtraEditors.TextEdit()
        Me.lblUserCreated = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtBranchCode = New DevExpress.XtraEditors.TextEdit()
        Me.nchkAllowLogin = New DevExpress.XtraEditors.CheckEdit()
        Me.stccCheckController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.nchkSubHO = New DevExpress.XtraEditors.CheckEdit()
        Me.lblBranch = New DevExpress.XtraEditors.LabelControl()
        Me.lblOperator = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtOperatorname = New DevExpress.XtraEditors.TextEdit()
        Me.pnlMiddle = New DevExpress.XtraEditors.PanelControl()
        Me.grpfirmDetails = New DevExpress.XtraEditors.GroupControl()
        Me.grConFirmDetail = New DevExpress.XtraGrid.GridControl()
        Me.grvwFirmDetail = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.nsel = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Repochkldfirm = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.cfirmnumber = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PnlHeader = New DevExpress.XtraEditors.PanelControl()
        Me.cmdExit = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdExcel = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdSave = New DevExpress.XtraEditors.SimpleButton()
        Me.tbpgBasicDetails = New DevExpress.XtraTab.XtraTabControl()
        Me.tbpageSubBranch = New DevExpress.XtraTab.XtraTabPage()
        Me.chkselectallBranch = New DevExpress.XtraEditors.CheckEdit()
        Me.grConBranchActivation = New DevExpress.XtraGrid.GridControl()
        Me.grVwBranchActivation = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CBRANCHCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CBRANCHNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CALLOWDPLOGIN = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tbpagebrokerage = New DevExpress.XtraTab.XtraTabPage()
        Me.chkSelectAllBrok = New DevExpress.XtraEditors.CheckEdit()
        Me.grconuserbrokerage = New DevExpress.XtraGrid.GridControl()
        Me.grVwuserbrokerage = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Repochkbrokallow = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.FirmNumber = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tbpageProfile = New DevExpress.XtraTab.XtraTabPage()
        Me.chkselectAllProfile = New DevExpress.XtraEditors.CheckEdit()
        Me.grConUserProfile = New DevExpress.XtraGrid.GridControl()
        Me.grVwuserProfile = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Repochkselprofile = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.tbpagOther = New DevExpress.XtraTab.XtraTabPage()
        Me.grConOtherPermit = New DevExpress.XtraGrid.GridControl()
        Me.grvwOherPermit = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemComboBox2 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBranchActivation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrpBranchActivation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpBranchActivation.SuspendLayout()
        CType(Me.cboLoginType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtUserCreatedAS.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBranchCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nchkAllowLogin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccCheckController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nchkSubHO.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtOperatorname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlMiddle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMiddle.SuspendLayout()
        CType(Me.grpfirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpfirmDetails.SuspendLayout()
        CType(Me.grConFirmDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwFirmDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repochkldfirm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PnlHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlHeader.SuspendLayout()
        CType(Me.tbpgBasicDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpgBasicDetails.SuspendLayout()
        Me.tbpageSubBranch.SuspendLayout()
        CType(Me.chkselectallBranch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConBranchActivation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwBranchActivation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpagebrokerage.SuspendLayout()
        CType(Me.chkSelectAllBrok.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grconuserbrokerage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwuserbrokerage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repochkbrokallow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpageProfile.SuspendLayout()
        CType(Me.chkselectAllProfile.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConUserProfile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwuserProfile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repochkselprofile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpagOther.SuspendLayout()
        CType(Me.grConOtherPermit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwOherPermit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.Caption = "Check"
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'RepositoryItemComboBox1
        '
        Me.RepositoryItemComboBox1.AutoHeight = False
        Me.RepositoryItemComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox1.Items.AddRange(New Object() {"Yes", "No"})
        Me.RepositoryItemComboBox1.Name = "RepositoryItemComboBox1"
        Me.RepositoryItemComboBox1.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.RepositoryItemComboBox1.ValidateOnEnterKey = True
        '
        'RepositoryItemComboBox3
        '
        Me.RepositoryItemComboBox3.Name = "RepositoryItemComboBox3"
        '
        'brMainMenu
        '
        Me.brMainMenu.AllowCustomization = False
        Me.brMainMenu.AllowQuickCustomization = False
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.Images = Me.imgBranchActivation
        Me.brMainMenu.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarButtonItem1})
        Me.brMainMenu.MaxItemId = 1
        Me.brMainMenu.ToolTipController = Me.ToolTipController
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(458, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 463)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(458, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 463)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(458, 0)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 463)
        '
        'imgBranchActivation
        '
        Me.imgBranchActivation.ImageSize = New System.Drawing.Size(24, 24)
        Me.imgBranchActivation.ImageStream = CType(resources.GetObject("imgBranchActivation.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgBranchActivation.Images.SetKeyName(0, "LD_REFRESH.png")
        Me.imgBranchActivation.Images.SetKeyName(1, "LD_SAVE.png")
        Me.imgBranchActivation.Images.SetKeyName(2, "LD_EXIT.png")
        Me.imgBranchActivation.Images.SetKeyName(3, "LD_EXCEL.png")
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "BarButtonItem1"
        Me.BarButtonItem1.Id = 0
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'ToolTipController
        '
        Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.RightBottom
        Me.ToolTipController.ToolTipType = DevExpress.Utils.ToolTipType.Standard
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
        Me.stccTextController.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDown.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Options.UseForeColor = True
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
        'GrpBranchActivation
        '
        Me.GrpBranchActivation.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpBranchActivation.Appearance.Options.UseFont = True
        Me.GrpBranchActivation.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpBranchActivation.AppearanceCaption.Options.UseFont = True
        Me.GrpBranchActivation.Controls.Add(Me.lbllogintype)
        Me.GrpBranchActivation.Controls.Add(Me.cboLoginType)
        Me.GrpBranchActivation.Controls.Add(Me.cTxtUserCreatedAS)
        Me.GrpBranchActivation.Controls.Add(Me.lblUserCreated)
        Me.GrpBranchActivation.Controls.Add(Me.ctxtBranchCode)
        Me.GrpBranchActivation.Controls.Add(Me.nchkAllowLogin)
        Me.GrpBranchActivation.Controls.Add(Me.nchkSubHO)
        Me.GrpBranchActivation.Controls.Add(Me.lblBranch)
        Me.GrpBranchActivation.Controls.Add(Me.lblOperator)
        Me.GrpBranchActivation.Controls.Add(Me.ctxtOperatorname)
        Me.GrpBranchActivation.Location = New System.Drawing.Point(2, 2)
        Me.GrpBranchActivation.Name = "GrpBranchActivation"
        Me.GrpBranchActivation.Size = New System.Drawing.Size(303, 125)
        Me.GrpBranchActivation.TabIndex = 0
        Me.GrpBranchActivation.Text = "Branch Activation Details"
        '
        'lbllogintype
        '
        Me.lbllogintype.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllogintype.Appearance.Options.UseFont = True
        Me.lbllogintype.Location = New System.Drawing.Point(10, 51)
        Me.lbllogintype.Name = "lbllogintype"
        Me.lbllogintype.Size = New System.Drawing.Size(54, 14)
        Me.lbllogintype.StyleController = Me.stccLabelController
        Me.lbllogintype.TabIndex = 6
        Me.lbllogintype.Text = "Login Type"
        '
        'cboLoginType
        '
        Me.cboLoginType.Location = New System.Drawing.Point(70, 48)
        Me.cboLoginType.MenuManager = Me.brMainMenu
        Me.cboLoginType.Name = "cboLoginType"
        Me.cboLoginType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cboLoginType.Properties.Items.AddRange(New Object() {"BRANCH", "INTRODUCER", "TEAMLEADER", "DEALER", "FAMILY", "SUB-FAMILY", "RM"})
        Me.cboLoginType.Size = New System.Drawing.Size(113, 20)
        Me.cboLoginType.TabIndex = 2
        '
        'cTxtUserCreatedAS
        '
        Me.cTxtUserCreatedAS.EnterMoveNextControl = True
        Me.cTxtUserCreatedAS.Location = New System.Drawing.Point(105, 97)
        Me.cTxtUserCreatedAS.Name = "cTxtUserCreatedAS"
        Me.cTxtUserCreatedAS.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cTxtUserCreatedAS.Properties.Appearance.Options.UseFont = True
        Me.cTxtUserCreatedAS.Properties.AutoHeight = False
        Me.cTxtUserCreatedAS.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtUserCreatedAS.Properties.MaxLength = 30
        Me.cTxtUserCreatedAS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cTxtUserCreatedAS.Size = New System.Drawing.Size(185, 19)
        Me.cTxtUserCreatedAS.StyleController = Me.stccTextController
        Me.cTxtUserCreatedAS.TabIndex = 5
        Me.cTxtUserCreatedAS.ToolTipTitle = "Operator"
        '
        'lblUserCreated
        '
        Me.lblUserCreated.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserCreated.Appearance.Options.UseFont = True
        Me.lblUserCreated.Location = New System.Drawing.Point(10, 101)
        Me.lblUserCreated.Name = "lblUserCreated"
        Me.lblUserCreated.Size = New System.Drawing.Size(79, 14)
        Me.lblUserCreated.StyleController = Me.stccLabelController
        Me.lblUserCreated.TabIndex = 4
        Me.lblUserCreated.Text = "User Created As"
        '
        'ctxtBranchCode
        '
        Me.ctxtBranchCode.EnterMoveNextControl = True
        Me.ctxtBranchCode.Location = New System.Drawing.Point(70, 73)
        Me.ctxtBranchCode.Name = "ctxtBranchCode"
        Me.ctxtBranchCode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtBranchCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtBranchCode.Properties.AutoHeight = False
        Me.ctxtBranchCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBranchCode.Properties.MaxLength = 30
        Me.ctxtBranchCode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ctxtBranchCode.Size = New System.Drawing.Size(113, 19)
        Me.ctxtBranchCode.StyleController = Me.stccTextController
        Me.ctxtBranchCode.TabIndex = 3
        Me.ctxtBranchCode.ToolTipTitle = "Operator"
        '
        'nchkAllowLogin
        '
        Me.nchkAllowLogin.Location = New System.Drawing.Point(197, 25)
        Me.nchkAllowLogin.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.nchkAllowLogin.Name = "nchkAllowLogin"
        Me.nchkAllowLogin.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.nchkAllowLogin.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nchkAllowLogin.Properties.Appearance.Options.UseBackColor = True
        Me.nchkAllowLogin.Properties.Appearance.Options.UseFont = True
        Me.nchkAllowLogin.Properties.Caption = "Allow Login"
        Me.nchkAllowLogin.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.nchkAllowLogin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.nchkAllowLogin.Size = New System.Drawing.Size(93, 19)
        Me.nchkAllowLogin.StyleController = Me.stccCheckController
        Me.nchkAllowLogin.TabIndex = 1
        '
        'stccCheckController
        '
        Me.stccCheckController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccCheckController.Appearance.Options.UseFont = True
        Me.stccCheckController.Appearance.Options.UseForeColor = True
        Me.stccCheckController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.AppearanceDisabled.Options.UseFont = True
        Me.stccCheckController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.stccCheckController.AppearanceDropDown.Options.UseFont = True
        Me.stccCheckController.AppearanceDropDown.Options.UseForeColor = True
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
        'nchkSubHO
        '
        Me.nchkSubHO.Location = New System.Drawing.Point(199, 72)
        Me.nchkSubHO.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.nchkSubHO.Name = "nchkSubHO"
        Me.nchkSubHO.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.nchkSubHO.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nchkSubHO.Properties.Appearance.Options.UseBackColor = True
        Me.nchkSubHO.Properties.Appearance.Options.UseFont = True
        Me.nchkSubHO.Properties.Caption = "Sub H.O."
        Me.nchkSubHO.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.nchkSubHO.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.nchkSubHO.Size = New System.Drawing.Size(93, 19)
        Me.nchkSubHO.StyleController = Me.stccCheckController
        Me.nchkSubHO.TabIndex = 4
        '
        'lblBranch
        '
        Me.lblBranch.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBranch.Appearance.Options.UseFont = True
        Me.lblBranch.Location = New System.Drawing.Point(10, 76)
        Me.lblBranch.Name = "lblBranch"
        Me.lblBranch.Size = New System.Drawing.Size(36, 14)
        Me.lblBranch.StyleController = Me.stccLabelController
        Me.lblBranch.TabIndex = 2
        Me.lblBranch.Text = "Branch"
        '
        'lblOperator
        '
        Me.lblOperator.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOperator.Appearance.Options.UseFont = True
        Me.lblOperator.Location = New System.Drawing.Point(11, 25)
        Me.lblOperator.Name = "lblOperator"
        Me.lblOperator.Size = New System.Drawing.Size(25, 14)
        Me.lblOperator.StyleController = Me.stccLabelController
        Me.lblOperator.TabIndex = 0
        Me.lblOperator.Text = "User "
        '
        'ctxtOperatorname
        '
        Me.ctxtOperatorname.EnterMoveNextControl = True
        Me.ctxtOperatorname.Location = New System.Drawing.Point(70, 25)
        Me.ctxtOperatorname.Name = "ctxtOperatorname"
        Me.ctxtOperatorname.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtOperatorname.Properties.Appearance.Options.UseFont = True
        Me.ctxtOperatorname.Properties.AutoHeight = False
        Me.ctxtOperatorname.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtOperatorname.Properties.MaxLength = 30
        Me.ctxtOperatorname.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ctxtOperatorname.Size = New System.Drawing.Size(113, 19)
        Me.ctxtOperatorname.StyleController = Me.stccTextController
        Me.ctxtOperatorname.TabIndex = 0
        Me.ctxtOperatorname.ToolTipTitle = "Operator"
        '
        'pnlMiddle
        '
        Me.pnlMiddle.Controls.Add(Me.grpfirmDetails)
        Me.pnlMiddle.Controls.Add(Me.GrpBranchActivation)
        Me.pnlMiddle.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlMiddle.Location = New System.Drawing.Point(0, 0)
        Me.pnlMiddle.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnlMiddle.Name = "pnlMiddle"
        Me.pnlMiddle.Size = New System.Drawing.Size(458, 127)
        Me.pnlMiddle.TabIndex = 221
        '
        'grpfirmDetails
        '
        Me.grpfirmDetails.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpfirmDetails.AppearanceCaption.Options.UseFont = True
        Me.grpfirmDetails.AppearanceCaption.Options.UseTextOptions = True
        Me.grpfirmDetails.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grpfirmDetails.Controls.Add(Me.grConFirmDetail)
        Me.grpfirmDetails.Location = New System.Drawing.Point(306, 2)
        Me.grpfirmDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grpfirmDetails.Name = "grpfirmDetails"
        Me.grpfirmDetails.Size = New System.Drawing.Size(149, 119)
        Me.grpfirmDetails.TabIndex = 225
        Me.grpfirmDetails.Text = "Firm Details"
        '
        'grConFirmDetail
        '
        Me.grConFirmDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConFirmDetail.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConFirmDetail.Location = New System.Drawing.Point(2, 21)
        Me.grConFirmDetail.MainView = Me.grvwFirmDetail
        Me.grConFirmDetail.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConFirmDetail.MenuManager = Me.brMainMenu
        Me.grConFirmDetail.Name = "grConFirmDetail"
        Me.grConFirmDetail.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.Repochkldfirm})
        Me.grConFirmDetail.Size = New System.Drawing.Size(145, 96)
        Me.grConFirmDetail.TabIndex = 36
        Me.grConFirmDetail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwFirmDetail})
        '
        'grvwFirmDetail
        '
        Me.grvwFirmDetail.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.nsel, Me.cfirmnumber})
        Me.grvwFirmDetail.GridControl = Me.grConFirmDetail
        Me.grvwFirmDetail.Name = "grvwFirmDetail"
        Me.grvwFirmDetail.OptionsView.ShowGroupPanel = False
        '
        'nsel
        '
        Me.nsel.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nsel.AppearanceCell.Options.UseFont = True
        Me.nsel.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nsel.AppearanceHeader.Options.UseFont = True
        Me.nsel.Caption = "Sel"
        Me.nsel.ColumnEdit = Me.Repochkldfirm
        Me.nsel.FieldName = "NSEL"
        Me.nsel.Name = "nsel"
        Me.nsel.Visible = True
        Me.nsel.VisibleIndex = 0
        Me.nsel.Width = 30
        '
        'Repochkldfirm
        '
        Me.Repochkldfirm.AutoHeight = False
        Me.Repochkldfirm.Caption = "Check"
        Me.Repochkldfirm.Name = "Repochkldfirm"
        Me.Repochkldfirm.ValueChecked = 1.0!
        Me.Repochkldfirm.ValueGrayed = 0.0!
        Me.Repochkldfirm.ValueUnchecked = 0.0!
        '
        'cfirmnumber
        '
        Me.cfirmnumber.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cfirmnumber.AppearanceCell.Options.UseFont = True
        Me.cfirmnumber.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cfirmnumber.AppearanceHeader.Options.UseFont = True
        Me.cfirmnumber.Caption = "LD Firm"
        Me.cfirmnumber.FieldName = "CFIRMNUMBER"
        Me.cfirmnumber.Name = "cfirmnumber"
        Me.cfirmnumber.OptionsColumn.AllowEdit = False
        Me.cfirmnumber.Visible = True
        Me.cfirmnumber.VisibleIndex = 1
        Me.cfirmnumber.Width = 103
        '
        'PnlHeader
        '
        Me.PnlHeader.Controls.Add(Me.cmdExit)
        Me.PnlHeader.Controls.Add(Me.cmdRefresh)
        Me.PnlHeader.Controls.Add(Me.cmdExcel)
        Me.PnlHeader.Controls.Add(Me.cmdSave)
        Me.PnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlHeader.Location = New System.Drawing.Point(0, 127)
        Me.PnlHeader.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PnlHeader.Name = "PnlHeader"
        Me.PnlHeader.Size = New System.Drawing.Size(458, 39)
        Me.PnlHeader.TabIndex = 0
        '
        'cmdExit
        '
        Me.cmdExit.ImageOptions.Image = CType(resources.GetObject("cmdExit.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdExit.ImageOptions.ImageIndex = 2
        Me.cmdExit.ImageOptions.ImageList = Me.imgBranchActivation
        Me.cmdExit.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdExit.Location = New System.Drawing.Point(134, 4)
        Me.cmdExit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(38, 30)
        Me.cmdExit.TabIndex = 3
        Me.cmdExit.ToolTip = "Exit (Ctrl+X)"
        '
        'cmdRefresh
        '
        Me.cmdRefresh.ImageOptions.Image = CType(resources.GetObject("cmdRefresh.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdRefresh.ImageOptions.ImageIndex = 0
        Me.cmdRefresh.ImageOptions.ImageList = Me.imgBranchActivation
        Me.cmdRefresh.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdRefresh.Location = New System.Drawing.Point(2, 3)
        Me.cmdRefresh.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(38, 30)
        Me.cmdRefresh.TabIndex = 0
        Me.cmdRefresh.ToolTip = "Refresh (Ctrl+R)"
        '
        'cmdExcel
        '
        Me.cmdExcel.ImageOptions.Image = CType(resources.GetObject("cmdExcel.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdExcel.ImageOptions.ImageIndex = 3
        Me.cmdExcel.ImageOptions.ImageList = Me.imgBranchActivation
        Me.cmdExcel.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdExcel.Location = New System.Drawing.Point(90, 4)
        Me.cmdExcel.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(38, 30)
        Me.cmdExcel.TabIndex = 2
        Me.cmdExcel.ToolTip = "Excel (Ctrl+C)"
        '
        'cmdSave
        '
        Me.cmdSave.ImageOptions.Image = CType(resources.GetObject("cmdSave.ImageOptions.Image"), System.Drawing.Image)
        Me.cmdSave.ImageOptions.ImageIndex = 1
        Me.cmdSave.ImageOptions.ImageList = Me.imgBranchActivation
        Me.cmdSave.ImageOptions.Location = DevExpress.XtraEditors.ImageLocation.MiddleLeft
        Me.cmdSave.Location = New System.Drawing.Point(46, 3)
        Me.cmdSave.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(38, 30)
        Me.cmdSave.TabIndex = 1
        Me.cmdSave.ToolTip = "Save (Ctrl+S)"
        '
        'tbpgBasicDetails
        '
        Me.tbpgBasicDetails.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbpgBasicDetails.Appearance.Options.UseFont = True
        Me.tbpgBasicDetails.Appearance.Options.UseTextOptions = True
        Me.tbpgBasicDetails.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tbpgBasicDetails.AppearancePage.Header.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.tbpgBasicDetails.AppearancePage.Header.Options.UseFont = True
        Me.tbpgBasicDetails.AppearancePage.Header.Options.UseTextOptions = True
        Me.tbpgBasicDetails.AppearancePage.Header.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tbpgBasicDetails.AppearancePage.HeaderActive.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.tbpgBasicDetails.AppearancePage.HeaderActive.Options.UseFont = True
        Me.tbpgBasicDetails.AppearancePage.HeaderActive.Options.UseTextOptions = True
        Me.tbpgBasicDetails.AppearancePage.HeaderActive.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tbpgBasicDetails.AppearancePage.HeaderDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.tbpgBasicDetails.AppearancePage.HeaderDisabled.Options.UseFont = True
        Me.tbpgBasicDetails.AppearancePage.HeaderDisabled.Options.UseTextOptions = True
        Me.tbpgBasicDetails.AppearancePage.HeaderDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tbpgBasicDetails.AppearancePage.HeaderHotTracked.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.tbpgBasicDetails.AppearancePage.HeaderHotTracked.Options.UseFont = True
        Me.tbpgBasicDetails.AppearancePage.HeaderHotTracked.Options.UseTextOptions = True
        Me.tbpgBasicDetails.AppearancePage.HeaderHotTracked.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tbpgBasicDetails.AppearancePage.PageClient.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.tbpgBasicDetails.AppearancePage.PageClient.Options.UseFont = True
        Me.tbpgBasicDetails.AppearancePage.PageClient.Options.UseTextOptions = True
        Me.tbpgBasicDetails.AppearancePage.PageClient.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tbpgBasicDetails.Location = New System.Drawing.Point(1, 163)
        Me.tbpgBasicDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbpgBasicDetails.MultiLine = DevExpress.Utils.DefaultBoolean.[True]
        Me.tbpgBasicDetails.Name = "tbpgBasicDetails"
        Me.tbpgBasicDetails.SelectedTabPage = Me.tbpageSubBranch
        Me.tbpgBasicDetails.Size = New System.Drawing.Size(459, 304)
        Me.tbpgBasicDetails.TabIndex = 227
        Me.tbpgBasicDetails.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tbpageSubBranch, Me.tbpagebrokerage, Me.tbpageProfile, Me.tbpagOther})
        '
        'tbpageSubBranch
        '
        Me.tbpageSubBranch.Controls.Add(Me.chkselectallBranch)
        Me.tbpageSubBranch.Controls.Add(Me.grConBranchActivation)
        Me.tbpageSubBranch.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbpageSubBranch.Name = "tbpageSubBranch"
        Me.tbpageSubBranch.Size = New System.Drawing.Size(453, 275)
        Me.tbpageSubBranch.Text = "Sub Branch "
        '
        'chkselectallBranch
        '
        Me.chkselectallBranch.Location = New System.Drawing.Point(370, 2)
        Me.chkselectallBranch.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkselectallBranch.MenuManager = Me.brMainMenu
        Me.chkselectallBranch.Name = "chkselectallBranch"
        Me.chkselectallBranch.Properties.Caption = "Permit All"
        Me.chkselectallBranch.Size = New System.Drawing.Size(66, 19)
        Me.chkselectallBranch.TabIndex = 232
        '
        'grConBranchActivation
        '
        Me.grConBranchActivation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConBranchActivation.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConBranchActivation.Location = New System.Drawing.Point(0, 0)
        Me.grConBranchActivation.MainView = Me.grVwBranchActivation
        Me.grConBranchActivation.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConBranchActivation.MenuManager = Me.brMainMenu
        Me.grConBranchActivation.Name = "grConBranchActivation"
        Me.grConBranchActivation.Size = New System.Drawing.Size(453, 275)
        Me.grConBranchActivation.TabIndex = 222
        Me.grConBranchActivation.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwBranchActivation})
        '
        'grVwBranchActivation
        '
        Me.grVwBranchActivation.ColumnPanelRowHeight = 25
        Me.grVwBranchActivation.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CBRANCHCODE, Me.CBRANCHNAME, Me.CALLOWDPLOGIN})
        Me.grVwBranchActivation.GridControl = Me.grConBranchActivation
        Me.grVwBranchActivation.Name = "grVwBranchActivation"
        Me.grVwBranchActivation.OptionsDetail.AutoZoomDetail = True
        Me.grVwBranchActivation.OptionsMenu.EnableColumnMenu = False
        Me.grVwBranchActivation.OptionsPrint.AutoWidth = False
        Me.grVwBranchActivation.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grVwBranchActivation.OptionsView.ShowGroupPanel = False
        '
        'CBRANCHCODE
        '
        Me.CBRANCHCODE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBRANCHCODE.AppearanceCell.Options.UseFont = True
        Me.CBRANCHCODE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CBRANCHCODE.AppearanceHeader.Options.UseFont = True
        Me.CBRANCHCODE.AppearanceHeader.Options.UseTextOptions = True
        Me.CBRANCHCODE.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CBRANCHCODE.Caption = "Code"
        Me.CBRANCHCODE.FieldName = "CBRANCHCODE"
        Me.CBRANCHCODE.Name = "CBRANCHCODE"
        Me.CBRANCHCODE.OptionsColumn.AllowEdit = False
        Me.CBRANCHCODE.OptionsColumn.AllowSize = False
        Me.CBRANCHCODE.OptionsFilter.AllowFilter = False
        Me.CBRANCHCODE.Visible = True
        Me.CBRANCHCODE.VisibleIndex = 0
        Me.CBRANCHCODE.Width = 100
        '
        'CBRANCHNAME
        '
        Me.CBRANCHNAME.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBRANCHNAME.AppearanceCell.Options.UseFont = True
        Me.CBRANCHNAME.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CBRANCHNAME.AppearanceHeader.Options.UseFont = True
        Me.CBRANCHNAME.AppearanceHeader.Options.UseTextOptions = True
        Me.CBRANCHNAME.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CBRANCHNAME.Caption = "Branch Name"
        Me.CBRANCHNAME.FieldName = "CBRANCHNAME"
        Me.CBRANCHNAME.Name = "CBRANCHNAME"
        Me.CBRANCHNAME.OptionsColumn.AllowEdit = False
        Me.CBRANCHNAME.OptionsColumn.AllowSize = False
        Me.CBRANCHNAME.OptionsFilter.AllowFilter = False
        Me.CBRANCHNAME.Visible = True
        Me.CBRANCHNAME.VisibleIndex = 1
        Me.CBRANCHNAME.Width = 238
        '
        'CALLOWDPLOGIN
        '
        Me.CALLOWDPLOGIN.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CALLOWDPLOGIN.AppearanceCell.Options.UseFont = True
        Me.CALLOWDPLOGIN.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CALLOWDPLOGIN.AppearanceHeader.Options.UseFont = True
        Me.CALLOWDPLOGIN.AppearanceHeader.Options.UseTextOptions = True
        Me.CALLOWDPLOGIN.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CALLOWDPLOGIN.Caption = "Permit"
        Me.CALLOWDPLOGIN.ColumnEdit = Me.RepositoryItemComboBox1
        Me.CALLOWDPLOGIN.FieldName = "CALLOWDPLOGIN"
        Me.CALLOWDPLOGIN.Name = "CALLOWDPLOGIN"
        Me.CALLOWDPLOGIN.Visible = True
        Me.CALLOWDPLOGIN.VisibleIndex = 2
        Me.CALLOWDPLOGIN.Width = 92
        '
        'tbpagebrokerage
        '
        Me.tbpagebrokerage.Controls.Add(Me.chkSelectAllBrok)
        Me.tbpagebrokerage.Controls.Add(Me.grconuserbrokerage)
        Me.tbpagebrokerage.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbpagebrokerage.Name = "tbpagebrokerage"
        Me.tbpagebrokerage.Size = New System.Drawing.Size(453, 275)
        Me.tbpagebrokerage.Text = "Brokerage Details"
        '
        'chkSelectAllBrok
        '
        Me.chkSelectAllBrok.Location = New System.Drawing.Point(390, 2)
        Me.chkSelectAllBrok.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkSelectAllBrok.MenuManager = Me.brMainMenu
        Me.chkSelectAllBrok.Name = "chkSelectAllBrok"
        Me.chkSelectAllBrok.Properties.Caption = "Permit All"
        Me.chkSelectAllBrok.Size = New System.Drawing.Size(66, 19)
        Me.chkSelectAllBrok.TabIndex = 223
        '
        'grconuserbrokerage
        '
        Me.grconuserbrokerage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grconuserbrokerage.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconuserbrokerage.Location = New System.Drawing.Point(0, 0)
        Me.grconuserbrokerage.MainView = Me.grVwuserbrokerage
        Me.grconuserbrokerage.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grconuserbrokerage.MenuManager = Me.brMainMenu
        Me.grconuserbrokerage.Name = "grconuserbrokerage"
        Me.grconuserbrokerage.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.Repochkbrokallow})
        Me.grconuserbrokerage.Size = New System.Drawing.Size(453, 275)
        Me.grconuserbrokerage.TabIndex = 223
        Me.grconuserbrokerage.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwuserbrokerage})
        '
        'grVwuserbrokerage
        '
        Me.grVwuserbrokerage.ColumnPanelRowHeight = 25
        Me.grVwuserbrokerage.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.FirmNumber})
        Me.grVwuserbrokerage.GridControl = Me.grconuserbrokerage
        Me.grVwuserbrokerage.Name = "grVwuserbrokerage"
        Me.grVwuserbrokerage.OptionsDetail.AutoZoomDetail = True
        Me.grVwuserbrokerage.OptionsMenu.EnableColumnMenu = False
        Me.grVwuserbrokerage.OptionsPrint.AutoWidth = False
        Me.grVwuserbrokerage.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grVwuserbrokerage.OptionsView.ShowGroupPanel = False
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn1.AppearanceCell.Options.UseFont = True
        Me.GridColumn1.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn1.AppearanceHeader.Options.UseFont = True
        Me.GridColumn1.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn1.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn1.Caption = "Brokerage Type"
        Me.GridColumn1.FieldName = "CBROKTYPE"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        Me.GridColumn1.OptionsColumn.AllowSize = False
        Me.GridColumn1.OptionsFilter.AllowFilter = False
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 1
        Me.GridColumn1.Width = 119
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn2.AppearanceCell.Options.UseFont = True
        Me.GridColumn2.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn2.AppearanceHeader.Options.UseFont = True
        Me.GridColumn2.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn2.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn2.Caption = "Brok Code"
        Me.GridColumn2.FieldName = "CBROKCODE"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        Me.GridColumn2.OptionsColumn.AllowSize = False
        Me.GridColumn2.OptionsFilter.AllowFilter = False
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 2
        Me.GridColumn2.Width = 119
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn3.AppearanceCell.Options.UseFont = True
        Me.GridColumn3.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn3.AppearanceHeader.Options.UseFont = True
        Me.GridColumn3.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn3.Caption = "Permit"
        Me.GridColumn3.ColumnEdit = Me.Repochkbrokallow
        Me.GridColumn3.FieldName = "CALLOWBROK"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 3
        Me.GridColumn3.Width = 50
        '
        'Repochkbrokallow
        '
        Me.Repochkbrokallow.AutoHeight = False
        Me.Repochkbrokallow.Caption = "Check"
        Me.Repochkbrokallow.Name = "Repochkbrokallow"
        Me.Repochkbrokallow.ValueChecked = 1.0!
        Me.Repochkbrokallow.ValueGrayed = 0.0!
        Me.Repochkbrokallow.ValueUnchecked = 0.0!
        '
        'FirmNumber
        '
        Me.FirmNumber.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirmNumber.AppearanceCell.Options.UseFont = True
        Me.FirmNumber.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FirmNumber.AppearanceHeader.Options.UseFont = True
        Me.FirmNumber.Caption = "Firm Number"
        Me.FirmNumber.FieldName = "CFIRMNUMBER"
        Me.FirmNumber.Name = "FirmNumber"
        Me.FirmNumber.OptionsColumn.AllowEdit = False
        Me.FirmNumber.Visible = True
        Me.FirmNumber.VisibleIndex = 0
        Me.FirmNumber.Width = 107
        '
        'tbpageProfile
        '
        Me.tbpageProfile.Controls.Add(Me.chkselectAllProfile)
        Me.tbpageProfile.Controls.Add(Me.grConUserProfile)
        Me.tbpageProfile.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbpageProfile.Name = "tbpageProfile"
        Me.tbpageProfile.Size = New System.Drawing.Size(453, 275)
        Me.tbpageProfile.Text = "Profile Setting"
        '
        'chkselectAllProfile
        '
        Me.chkselectAllProfile.Location = New System.Drawing.Point(303, 2)
        Me.chkselectAllProfile.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkselectAllProfile.MenuManager = Me.brMainMenu
        Me.chkselectAllProfile.Name = "chkselectAllProfile"
        Me.chkselectAllProfile.Properties.Caption = "Permit All"
        Me.chkselectAllProfile.Size = New System.Drawing.Size(66, 19)
        Me.chkselectAllProfile.TabIndex = 224
        '
        'grConUserProfile
        '
        Me.grConUserProfile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConUserProfile.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConUserProfile.Location = New System.Drawing.Point(0, 0)
        Me.grConUserProfile.MainView = Me.grVwuserProfile
        Me.grConUserProfile.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConUserProfile.MenuManager = Me.brMainMenu
        Me.grConUserProfile.Name = "grConUserProfile"
        Me.grConUserProfile.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.Repochkselprofile})
        Me.grConUserProfile.Size = New System.Drawing.Size(453, 275)
        Me.grConUserProfile.TabIndex = 224
        Me.grConUserProfile.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwuserProfile})
        '
        'grVwuserProfile
        '
        Me.grVwuserProfile.ColumnPanelRowHeight = 25
        Me.grVwuserProfile.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7})
        Me.grVwuserProfile.GridControl = Me.grConUserProfile
        Me.grVwuserProfile.Name = "grVwuserProfile"
        Me.grVwuserProfile.OptionsDetail.AutoZoomDetail = True
        Me.grVwuserProfile.OptionsMenu.EnableColumnMenu = False
        Me.grVwuserProfile.OptionsPrint.AutoWidth = False
        Me.grVwuserProfile.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grVwuserProfile.OptionsView.ShowGroupPanel = False
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn4.AppearanceCell.Options.UseFont = True
        Me.GridColumn4.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn4.AppearanceHeader.Options.UseFont = True
        Me.GridColumn4.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn4.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn4.Caption = "Dummy Client Code"
        Me.GridColumn4.FieldName = "CCLIENTCODE"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.AllowEdit = False
        Me.GridColumn4.OptionsColumn.AllowSize = False
        Me.GridColumn4.OptionsFilter.AllowFilter = False
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 0
        Me.GridColumn4.Width = 120
        '
        'GridColumn5
        '
        Me.GridColumn5.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn5.AppearanceCell.Options.UseFont = True
        Me.GridColumn5.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn5.AppearanceHeader.Options.UseFont = True
        Me.GridColumn5.Caption = "A/c Description"
        Me.GridColumn5.FieldName = "CACCOUNTDESC"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.OptionsColumn.AllowEdit = False
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 1
        Me.GridColumn5.Width = 222
        '
        'GridColumn6
        '
        Me.GridColumn6.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn6.AppearanceCell.Options.UseFont = True
        Me.GridColumn6.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn6.AppearanceHeader.Options.UseFont = True
        Me.GridColumn6.Caption = "Permit"
        Me.GridColumn6.ColumnEdit = Me.Repochkselprofile
        Me.GridColumn6.FieldName = "CALLOWPROFILE"
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.SortMode = DevExpress.XtraGrid.ColumnSortMode.Value
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 2
        Me.GridColumn6.Width = 68
        '
        'Repochkselprofile
        '
        Me.Repochkselprofile.AutoHeight = False
        Me.Repochkselprofile.Caption = "Check"
        Me.Repochkselprofile.Name = "Repochkselprofile"
        Me.Repochkselprofile.ValueChecked = 1.0!
        Me.Repochkselprofile.ValueGrayed = 0.0!
        Me.Repochkselprofile.ValueUnchecked = 0.0!
        '
        'GridColumn7
        '
        Me.GridColumn7.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn7.AppearanceCell.Options.UseFont = True
        Me.GridColumn7.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn7.AppearanceHeader.Options.UseFont = True
        Me.GridColumn7.Caption = "NACCOUNTTYPE"
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Width = 47
        '
        'tbpagOther
        '
        Me.tbpagOther.Controls.Add(Me.grConOtherPermit)
        Me.tbpagOther.Name = "tbpagOther"
        Me.tbpagOther.PageVisible = False
        Me.tbpagOther.Size = New System.Drawing.Size(453, 275)
        Me.tbpagOther.Text = "Code Mapping Details"
        '
        'grConOtherPermit
        '
        Me.grConOtherPermit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConOtherPermit.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConOtherPermit.Location = New System.Drawing.Point(0, 0)
        Me.grConOtherPermit.MainView = Me.grvwOherPermit
        Me.grConOtherPermit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConOtherPermit.MenuManager = Me.brMainMenu
        Me.grConOtherPermit.Name = "grConOtherPermit"
        Me.grConOtherPermit.Size = New System.Drawing.Size(453, 275)
        Me.grConOtherPermit.TabIndex = 223
        Me.grConOtherPermit.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwOherPermit})
        '
        'grvwOherPermit
        '
        Me.grvwOherPermit.ColumnPanelRowHeight = 25
        Me.grvwOherPermit.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn8, Me.GridColumn9, Me.GridColumn10})
        Me.grvwOherPermit.GridControl = Me.grConOtherPermit
        Me.grvwOherPermit.Name = "grvwOherPermit"
        Me.grvwOherPermit.OptionsDetail.AutoZoomDetail = True
        Me.grvwOherPermit.OptionsMenu.EnableColumnMenu = False
        Me.grvwOherPermit.OptionsPrint.AutoWidth = False
        Me.grvwOherPermit.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grvwOherPermit.OptionsView.ShowGroupPanel = False
        '
        'GridColumn8
        '
        Me.GridColumn8.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn8.AppearanceCell.Options.UseFont = True
        Me.GridColumn8.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.GridColumn8.AppearanceHeader.Options.UseFont = True
        Me.GridColumn8.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn8.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn8.Caption = "Code"
        Me.GridColumn8.FieldName = "COWNCODE"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.OptionsColumn.AllowEdit = False
        Me.GridColumn8.OptionsColumn.AllowSize = False
        Me.GridColumn8.OptionsFilter.AllowFilter = False
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 0
        Me.GridColumn8.Width = 100
        '
        'GridColumn9
        '
        Me.GridColumn9.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn9.AppearanceCell.Options.UseFont = True
        Me.GridColumn9.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.GridColumn9.AppearanceHeader.Options.UseFont = True
        Me.GridColumn9.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn9.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn9.Caption = "Name"
        Me.GridColumn9.FieldName = "CNAME"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.OptionsColumn.AllowEdit = False
        Me.GridColumn9.OptionsColumn.AllowSize = False
        Me.GridColumn9.OptionsFilter.AllowFilter = False
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 1
        Me.GridColumn9.Width = 238
        '
        'GridColumn10
        '
        Me.GridColumn10.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn10.AppearanceCell.Options.UseFont = True
        Me.GridColumn10.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.GridColumn10.AppearanceHeader.Options.UseFont = True
        Me.GridColumn10.AppearanceHeader.Options.UseTextOptions = True
        Me.GridColumn10.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridColumn10.Caption = "Permit"
        Me.GridColumn10.ColumnEdit = Me.RepositoryItemComboBox1
        Me.GridColumn10.FieldName = "CALLOWLOGIN"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 2
        Me.GridColumn10.Width = 92
        '
        'RepositoryItemComboBox2
        '
        Me.RepositoryItemComboBox2.AutoHeight = False
        Me.RepositoryItemComboBox2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox2.Items.AddRange(New Object() {"Yes", "No"})
        Me.RepositoryItemComboBox2.Name = "RepositoryItemComboBox2"
        Me.RepositoryItemComboBox2.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.RepositoryItemComboBox2.ValidateOnEnterKey = True
        '
        'GridView1
        '
        Me.GridView1.Name = "GridView1"
        '
        'GridView2
        '
        Me.GridView2.Name = "GridView2"
        '
        'frmBranchActivation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(458, 463)
        Me.Controls.Add(Me.tbpgBasicDetails)
        Me.Controls.Add(Me.PnlHeader)
        Me.Controls.Add(Me.pnlMiddle)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "frmBranchActivation"
        Me.Text = "Branch Activation"
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgBranchActivation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrpBranchActivation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpBranchActivation.ResumeLayout(False)
        Me.GrpBranchActivation.PerformLayout()
        CType(Me.cboLoginType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtUserCreatedAS.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBranchCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nchkAllowLogin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccCheckController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nchkSubHO.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtOperatorname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlMiddle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMiddle.ResumeLayout(False)
        CType(Me.grpfirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpfirmDetails.ResumeLayout(False)
        CType(Me.grConFirmDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwFirmDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repochkldfirm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PnlHeader, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlHeader.ResumeLayout(False)
        CType(Me.tbpgBasicDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpgBasicDetails.ResumeLayout(False)
        Me.tbpageSubBranch.ResumeLayout(False)
        CType(Me.chkselectallBranch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConBranchActivation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwBranchActivation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpagebrokerage.ResumeLayout(False)
        CType(Me.chkSelectAllBrok.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grconuserbrokerage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwuserbrokerage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repochkbrokallow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpageProfile.ResumeLayout(False)
        CType(Me.chkselectAllProfile.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConUserProfile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwuserProfile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repochkselprofile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpagOther.ResumeLayout(False)
        CType(Me.grConOtherPermit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwOherPermit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
