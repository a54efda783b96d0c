Partial Class frmEmployee
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEmployee))
        Me.dtxtJoiningdate = New DevExpress.XtraEditors.DateEdit()
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.BarMainMenu = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.imgEmployeeMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.gcEmployeedetails = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.ctxtIPVEmpCode = New DevExpress.XtraEditors.TextEdit()
        Me.cTxtckycOrgname = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.leBranch = New DevExpress.XtraEditors.LookUpEdit()
        Me.leZonalCode = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtDesignation = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtCkycFICode = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtckycRegcode = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtckycBrcode = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtckycEmpcode = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.ccboEmployeetype = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.dtxtRelievingdate = New DevExpress.XtraEditors.DateEdit()
        Me.dnFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.ctxtDepartment = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtPannumber = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtEmployeename = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtEmployeecode = New DevExpress.XtraEditors.TextEdit()
        Me.lblDepartment = New DevExpress.XtraEditors.LabelControl()
        Me.lblRelievingdate = New DevExpress.XtraEditors.LabelControl()
        Me.lblJoiningdate = New DevExpress.XtraEditors.LabelControl()
        Me.lblZone = New DevExpress.XtraEditors.LabelControl()
        Me.lblBranchname = New DevExpress.XtraEditors.LabelControl()
        Me.lblPannumber = New DevExpress.XtraEditors.LabelControl()
        Me.lblEmployeetype = New DevExpress.XtraEditors.LabelControl()
        Me.lblEmployeename = New DevExpress.XtraEditors.LabelControl()
        Me.lblEmployeecode = New DevExpress.XtraEditors.LabelControl()
        Me.pnDetails = New DevExpress.XtraEditors.PanelControl()
        Me.pnGrid = New DevExpress.XtraEditors.PanelControl()
        Me.grEmployeeDetails = New DevExpress.XtraGrid.GridControl()
        Me.grvwEmployee = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.dtxtJoiningdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtxtJoiningdate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgEmployeeMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcEmployeedetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcEmployeedetails.SuspendLayout()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtIPVEmpCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtckycOrgname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leBranch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leZonalCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtDesignation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCkycFICode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtckycRegcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtckycBrcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtckycEmpcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ccboEmployeetype.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtxtRelievingdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtxtRelievingdate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtDepartment.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPannumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtEmployeename.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtEmployeecode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnDetails.SuspendLayout()
        CType(Me.pnGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnGrid.SuspendLayout()
        CType(Me.grEmployeeDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwEmployee, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dtxtJoiningdate
        '
        Me.dtxtJoiningdate.EditValue = New Date(2017, 4, 25, 0, 0, 0, 0)
        Me.dtxtJoiningdate.Enabled = False
        Me.dtxtJoiningdate.Location = New System.Drawing.Point(160, 177)
        Me.dtxtJoiningdate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtxtJoiningdate.MenuManager = Me.brMainMenu
        Me.dtxtJoiningdate.Name = "dtxtJoiningdate"
        Me.dtxtJoiningdate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtxtJoiningdate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtxtJoiningdate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dtxtJoiningdate.Size = New System.Drawing.Size(232, 22)
        Me.dtxtJoiningdate.StyleController = Me.stccTextController
        Me.dtxtJoiningdate.TabIndex = 7
        Me.dtxtJoiningdate.ToolTipController = Me.ToolTipController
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
        Me.brMainMenu.Images = Me.imgEmployeeMaster
        Me.brMainMenu.MaxItemId = 1
        Me.brMainMenu.ToolTipController = Me.ToolTipController
        '
        'BarMainMenu
        '
        Me.BarMainMenu.BarAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarMainMenu.BarAppearance.Normal.Options.UseFont = True
        Me.BarMainMenu.BarName = "Tool bar"
        Me.BarMainMenu.DockCol = 0
        Me.BarMainMenu.DockRow = 0
        Me.BarMainMenu.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.BarMainMenu.OptionsBar.AllowQuickCustomization = False
        Me.BarMainMenu.OptionsBar.DrawDragBorder = False
        Me.BarMainMenu.OptionsBar.RotateWhenVertical = False
        Me.BarMainMenu.OptionsBar.UseWholeRow = True
        Me.BarMainMenu.Text = "Tool bar"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(705, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.Appearance.Font = New System.Drawing.Font("Times New Roman", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.barDockControlBottom.Appearance.Options.UseFont = True
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 506)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(705, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 477)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(705, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 477)
        '
        'imgEmployeeMaster
        '
        Me.imgEmployeeMaster.ImageStream = CType(resources.GetObject("imgEmployeeMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgEmployeeMaster.Images.SetKeyName(0, "ADD.png")
        Me.imgEmployeeMaster.Images.SetKeyName(1, "EDIT.png")
        Me.imgEmployeeMaster.Images.SetKeyName(2, "DELETE.png")
        Me.imgEmployeeMaster.Images.SetKeyName(3, "SAVE.png")
        Me.imgEmployeeMaster.Images.SetKeyName(4, "LD_EXCEL.png")
        Me.imgEmployeeMaster.Images.SetKeyName(5, "SEARCH.png")
        Me.imgEmployeeMaster.Images.SetKeyName(6, "LD_Browse.png")
        Me.imgEmployeeMaster.Images.SetKeyName(7, "NEW EXIT 24-1.png")
        '
        'ToolTipController
        '
        Me.ToolTipController.ImageList = Me.imgEmployeeMaster
        Me.ToolTipController.InitialDelay = 1
        Me.ToolTipController.Rounded = True
        Me.ToolTipController.RoundRadius = 9
        Me.ToolTipController.ShowBeak = True
        Me.ToolTipController.ToolTipLocation = CType(11, DevExpress.Utils.ToolTipLocation)
        Me.ToolTipController.ToolTipType = CType(1, DevExpress.Utils.ToolTipType)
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
        Me.stccTextController.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDown.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Options.UseForeColor = True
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
        'Bar2
        '
        Me.Bar2.BarName = "Main menu"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.OptionsBar.RotateWhenVertical = False
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.Text = "Main menu"
        '
        'gcEmployeedetails
        '
        Me.gcEmployeedetails.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gcEmployeedetails.AppearanceCaption.Options.UseFont = True
        Me.gcEmployeedetails.Controls.Add(Me.LabelControl7)
        Me.gcEmployeedetails.Controls.Add(Me.ctxtIPVEmpCode)
        Me.gcEmployeedetails.Controls.Add(Me.cTxtckycOrgname)
        Me.gcEmployeedetails.Controls.Add(Me.LabelControl6)
        Me.gcEmployeedetails.Controls.Add(Me.leBranch)
        Me.gcEmployeedetails.Controls.Add(Me.leZonalCode)
        Me.gcEmployeedetails.Controls.Add(Me.ctxtDesignation)
        Me.gcEmployeedetails.Controls.Add(Me.LabelControl5)
        Me.gcEmployeedetails.Controls.Add(Me.ctxtCkycFICode)
        Me.gcEmployeedetails.Controls.Add(Me.LabelControl4)
        Me.gcEmployeedetails.Controls.Add(Me.ctxtckycRegcode)
        Me.gcEmployeedetails.Controls.Add(Me.LabelControl3)
        Me.gcEmployeedetails.Controls.Add(Me.ctxtckycBrcode)
        Me.gcEmployeedetails.Controls.Add(Me.LabelControl2)
        Me.gcEmployeedetails.Controls.Add(Me.ctxtckycEmpcode)
        Me.gcEmployeedetails.Controls.Add(Me.LabelControl1)
        Me.gcEmployeedetails.Controls.Add(Me.ccboEmployeetype)
        Me.gcEmployeedetails.Controls.Add(Me.dtxtJoiningdate)
        Me.gcEmployeedetails.Controls.Add(Me.dtxtRelievingdate)
        Me.gcEmployeedetails.Controls.Add(Me.dnFillDisplay)
        Me.gcEmployeedetails.Controls.Add(Me.ctxtDepartment)
        Me.gcEmployeedetails.Controls.Add(Me.ctxtPannumber)
        Me.gcEmployeedetails.Controls.Add(Me.ctxtEmployeename)
        Me.gcEmployeedetails.Controls.Add(Me.ctxtEmployeecode)
        Me.gcEmployeedetails.Controls.Add(Me.lblDepartment)
        Me.gcEmployeedetails.Controls.Add(Me.lblRelievingdate)
        Me.gcEmployeedetails.Controls.Add(Me.lblJoiningdate)
        Me.gcEmployeedetails.Controls.Add(Me.lblZone)
        Me.gcEmployeedetails.Controls.Add(Me.lblBranchname)
        Me.gcEmployeedetails.Controls.Add(Me.lblPannumber)
        Me.gcEmployeedetails.Controls.Add(Me.lblEmployeetype)
        Me.gcEmployeedetails.Controls.Add(Me.lblEmployeename)
        Me.gcEmployeedetails.Controls.Add(Me.lblEmployeecode)
        Me.gcEmployeedetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcEmployeedetails.Location = New System.Drawing.Point(2, 2)
        Me.gcEmployeedetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gcEmployeedetails.Name = "gcEmployeedetails"
        Me.gcEmployeedetails.Size = New System.Drawing.Size(701, 302)
        Me.gcEmployeedetails.TabIndex = 0
        Me.gcEmployeedetails.Text = "Employee Details"
        '
        'LabelControl7
        '
        Me.LabelControl7.LineStyle = System.Drawing.Drawing2D.DashStyle.Custom
        Me.LabelControl7.Location = New System.Drawing.Point(11, 255)
        Me.LabelControl7.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(124, 16)
        Me.LabelControl7.StyleController = Me.stccLabelController
        Me.LabelControl7.TabIndex = 32
        Me.LabelControl7.Text = "CKYC IPV Emp Code"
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
        'ctxtIPVEmpCode
        '
        Me.ctxtIPVEmpCode.Enabled = False
        Me.ctxtIPVEmpCode.Location = New System.Drawing.Point(160, 252)
        Me.ctxtIPVEmpCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtIPVEmpCode.MenuManager = Me.brMainMenu
        Me.ctxtIPVEmpCode.Name = "ctxtIPVEmpCode"
        Me.ctxtIPVEmpCode.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.ctxtIPVEmpCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtIPVEmpCode.Properties.EditFormat.FormatString = "d"
        Me.ctxtIPVEmpCode.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.ctxtIPVEmpCode.Properties.MaxLength = 50
        Me.ctxtIPVEmpCode.Size = New System.Drawing.Size(232, 22)
        Me.ctxtIPVEmpCode.StyleController = Me.stccTextController
        Me.ctxtIPVEmpCode.TabIndex = 31
        '
        'cTxtckycOrgname
        '
        Me.cTxtckycOrgname.Enabled = False
        Me.cTxtckycOrgname.Location = New System.Drawing.Point(160, 276)
        Me.cTxtckycOrgname.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cTxtckycOrgname.MenuManager = Me.brMainMenu
        Me.cTxtckycOrgname.Name = "cTxtckycOrgname"
        Me.cTxtckycOrgname.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.cTxtckycOrgname.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtckycOrgname.Properties.EditFormat.FormatString = "d"
        Me.cTxtckycOrgname.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.cTxtckycOrgname.Properties.MaxLength = 6
        Me.cTxtckycOrgname.Size = New System.Drawing.Size(232, 22)
        Me.cTxtckycOrgname.StyleController = Me.stccTextController
        Me.cTxtckycOrgname.TabIndex = 30
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(11, 279)
        Me.LabelControl6.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(116, 16)
        Me.LabelControl6.StyleController = Me.stccLabelController
        Me.LabelControl6.TabIndex = 29
        Me.LabelControl6.Text = "Organization Name"
        '
        'leBranch
        '
        Me.leBranch.Enabled = False
        Me.leBranch.Location = New System.Drawing.Point(160, 102)
        Me.leBranch.MenuManager = Me.brMainMenu
        Me.leBranch.Name = "leBranch"
        Me.leBranch.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leBranch.Properties.NullText = ""
        Me.leBranch.Size = New System.Drawing.Size(533, 22)
        Me.leBranch.StyleController = Me.stccTextController
        Me.leBranch.TabIndex = 4
        '
        'leZonalCode
        '
        Me.leZonalCode.Enabled = False
        Me.leZonalCode.Location = New System.Drawing.Point(160, 127)
        Me.leZonalCode.MenuManager = Me.brMainMenu
        Me.leZonalCode.Name = "leZonalCode"
        Me.leZonalCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leZonalCode.Properties.NullText = ""
        Me.leZonalCode.Size = New System.Drawing.Size(533, 22)
        Me.leZonalCode.StyleController = Me.stccTextController
        Me.leZonalCode.TabIndex = 5
        '
        'ctxtDesignation
        '
        Me.ctxtDesignation.Enabled = False
        Me.ctxtDesignation.Location = New System.Drawing.Point(519, 252)
        Me.ctxtDesignation.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtDesignation.MenuManager = Me.brMainMenu
        Me.ctxtDesignation.Name = "ctxtDesignation"
        Me.ctxtDesignation.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtDesignation.Properties.MaxLength = 50
        Me.ctxtDesignation.Size = New System.Drawing.Size(174, 22)
        Me.ctxtDesignation.StyleController = Me.stccTextController
        Me.ctxtDesignation.TabIndex = 13
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(399, 255)
        Me.LabelControl5.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(73, 16)
        Me.LabelControl5.StyleController = Me.stccLabelController
        Me.LabelControl5.TabIndex = 28
        Me.LabelControl5.Text = "Designation"
        '
        'ctxtCkycFICode
        '
        Me.ctxtCkycFICode.Enabled = False
        Me.ctxtCkycFICode.Location = New System.Drawing.Point(519, 227)
        Me.ctxtCkycFICode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtCkycFICode.MenuManager = Me.brMainMenu
        Me.ctxtCkycFICode.Name = "ctxtCkycFICode"
        Me.ctxtCkycFICode.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.ctxtCkycFICode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCkycFICode.Properties.EditFormat.FormatString = "d"
        Me.ctxtCkycFICode.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.ctxtCkycFICode.Properties.MaxLength = 6
        Me.ctxtCkycFICode.Size = New System.Drawing.Size(174, 22)
        Me.ctxtCkycFICode.StyleController = Me.stccTextController
        Me.ctxtCkycFICode.TabIndex = 12
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(399, 230)
        Me.LabelControl4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(85, 16)
        Me.LabelControl4.StyleController = Me.stccLabelController
        Me.LabelControl4.TabIndex = 25
        Me.LabelControl4.Text = "CKYC FI Code"
        '
        'ctxtckycRegcode
        '
        Me.ctxtckycRegcode.Enabled = False
        Me.ctxtckycRegcode.Location = New System.Drawing.Point(160, 227)
        Me.ctxtckycRegcode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtckycRegcode.MenuManager = Me.brMainMenu
        Me.ctxtckycRegcode.Name = "ctxtckycRegcode"
        Me.ctxtckycRegcode.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.ctxtckycRegcode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtckycRegcode.Properties.EditFormat.FormatString = "d"
        Me.ctxtckycRegcode.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.ctxtckycRegcode.Properties.MaxLength = 10
        Me.ctxtckycRegcode.Size = New System.Drawing.Size(232, 22)
        Me.ctxtckycRegcode.StyleController = Me.stccTextController
        Me.ctxtckycRegcode.TabIndex = 11
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(11, 230)
        Me.LabelControl3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(114, 16)
        Me.LabelControl3.StyleController = Me.stccLabelController
        Me.LabelControl3.TabIndex = 23
        Me.LabelControl3.Text = "CKYC Region Code"
        '
        'ctxtckycBrcode
        '
        Me.ctxtckycBrcode.Enabled = False
        Me.ctxtckycBrcode.Location = New System.Drawing.Point(519, 202)
        Me.ctxtckycBrcode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtckycBrcode.MenuManager = Me.brMainMenu
        Me.ctxtckycBrcode.Name = "ctxtckycBrcode"
        Me.ctxtckycBrcode.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.ctxtckycBrcode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtckycBrcode.Properties.EditFormat.FormatString = "d"
        Me.ctxtckycBrcode.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.ctxtckycBrcode.Properties.MaxLength = 10
        Me.ctxtckycBrcode.Size = New System.Drawing.Size(174, 22)
        Me.ctxtckycBrcode.StyleController = Me.stccTextController
        Me.ctxtckycBrcode.TabIndex = 10
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(399, 205)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(115, 16)
        Me.LabelControl2.StyleController = Me.stccLabelController
        Me.LabelControl2.TabIndex = 21
        Me.LabelControl2.Text = "CKYC Branch Code"
        '
        'ctxtckycEmpcode
        '
        Me.ctxtckycEmpcode.Enabled = False
        Me.ctxtckycEmpcode.Location = New System.Drawing.Point(160, 202)
        Me.ctxtckycEmpcode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtckycEmpcode.MenuManager = Me.brMainMenu
        Me.ctxtckycEmpcode.Name = "ctxtckycEmpcode"
        Me.ctxtckycEmpcode.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.ctxtckycEmpcode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtckycEmpcode.Properties.EditFormat.FormatString = "d"
        Me.ctxtckycEmpcode.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.ctxtckycEmpcode.Properties.MaxLength = 10
        Me.ctxtckycEmpcode.Size = New System.Drawing.Size(232, 22)
        Me.ctxtckycEmpcode.StyleController = Me.stccTextController
        Me.ctxtckycEmpcode.TabIndex = 9
        '
        'LabelControl1
        '
        Me.LabelControl1.LineStyle = System.Drawing.Drawing2D.DashStyle.Custom
        Me.LabelControl1.Location = New System.Drawing.Point(11, 205)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(144, 16)
        Me.LabelControl1.StyleController = Me.stccLabelController
        Me.LabelControl1.TabIndex = 19
        Me.LabelControl1.Text = "CKYC Upload Emp Code"
        '
        'ccboEmployeetype
        '
        Me.ccboEmployeetype.Enabled = False
        Me.ccboEmployeetype.Location = New System.Drawing.Point(160, 77)
        Me.ccboEmployeetype.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ccboEmployeetype.MenuManager = Me.brMainMenu
        Me.ccboEmployeetype.Name = "ccboEmployeetype"
        Me.ccboEmployeetype.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ccboEmployeetype.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ccboEmployeetype.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.ccboEmployeetype.Size = New System.Drawing.Size(232, 22)
        Me.ccboEmployeetype.StyleController = Me.stccTextController
        Me.ccboEmployeetype.TabIndex = 2
        Me.ccboEmployeetype.ToolTipController = Me.ToolTipController
        '
        'dtxtRelievingdate
        '
        Me.dtxtRelievingdate.EditValue = New Date(2017, 4, 25, 12, 31, 44, 0)
        Me.dtxtRelievingdate.Enabled = False
        Me.dtxtRelievingdate.Location = New System.Drawing.Point(519, 177)
        Me.dtxtRelievingdate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtxtRelievingdate.MenuManager = Me.brMainMenu
        Me.dtxtRelievingdate.Name = "dtxtRelievingdate"
        Me.dtxtRelievingdate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtxtRelievingdate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtxtRelievingdate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dtxtRelievingdate.Size = New System.Drawing.Size(174, 22)
        Me.dtxtRelievingdate.StyleController = Me.stccTextController
        Me.dtxtRelievingdate.TabIndex = 8
        '
        'dnFillDisplay
        '
        Me.dnFillDisplay.Buttons.Append.Visible = False
        Me.dnFillDisplay.Buttons.CancelEdit.Visible = False
        Me.dnFillDisplay.Buttons.EndEdit.Visible = False
        Me.dnFillDisplay.Buttons.NextPage.Visible = False
        Me.dnFillDisplay.Buttons.PrevPage.Visible = False
        Me.dnFillDisplay.Buttons.Remove.Visible = False
        Me.dnFillDisplay.Location = New System.Drawing.Point(502, 0)
        Me.dnFillDisplay.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dnFillDisplay.Name = "dnFillDisplay"
        Me.dnFillDisplay.Size = New System.Drawing.Size(193, 26)
        Me.dnFillDisplay.StyleController = Me.stccTextController
        Me.dnFillDisplay.TabIndex = 0
        Me.dnFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.End
        '
        'ctxtDepartment
        '
        Me.ctxtDepartment.Enabled = False
        Me.ctxtDepartment.Location = New System.Drawing.Point(160, 152)
        Me.ctxtDepartment.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtDepartment.MenuManager = Me.brMainMenu
        Me.ctxtDepartment.Name = "ctxtDepartment"
        Me.ctxtDepartment.Properties.AccessibleDescription = "Employee Department"
        Me.ctxtDepartment.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtDepartment.Properties.MaxLength = 70
        Me.ctxtDepartment.Size = New System.Drawing.Size(533, 22)
        Me.ctxtDepartment.StyleController = Me.stccTextController
        Me.ctxtDepartment.TabIndex = 6
        '
        'ctxtPannumber
        '
        Me.ctxtPannumber.Enabled = False
        Me.ctxtPannumber.Location = New System.Drawing.Point(505, 77)
        Me.ctxtPannumber.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtPannumber.MenuManager = Me.brMainMenu
        Me.ctxtPannumber.Name = "ctxtPannumber"
        Me.ctxtPannumber.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtPannumber.Properties.MaxLength = 10
        Me.ctxtPannumber.Size = New System.Drawing.Size(188, 22)
        Me.ctxtPannumber.StyleController = Me.stccTextController
        Me.ctxtPannumber.TabIndex = 3
        '
        'ctxtEmployeename
        '
        Me.ctxtEmployeename.Enabled = False
        Me.ctxtEmployeename.Location = New System.Drawing.Point(160, 52)
        Me.ctxtEmployeename.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtEmployeename.MenuManager = Me.brMainMenu
        Me.ctxtEmployeename.Name = "ctxtEmployeename"
        Me.ctxtEmployeename.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtEmployeename.Properties.MaxLength = 50
        Me.ctxtEmployeename.Size = New System.Drawing.Size(533, 22)
        Me.ctxtEmployeename.StyleController = Me.stccTextController
        Me.ctxtEmployeename.TabIndex = 1
        '
        'ctxtEmployeecode
        '
        Me.ctxtEmployeecode.Enabled = False
        Me.ctxtEmployeecode.Location = New System.Drawing.Point(160, 27)
        Me.ctxtEmployeecode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtEmployeecode.MenuManager = Me.brMainMenu
        Me.ctxtEmployeecode.Name = "ctxtEmployeecode"
        Me.ctxtEmployeecode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtEmployeecode.Properties.EditFormat.FormatString = "d"
        Me.ctxtEmployeecode.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.ctxtEmployeecode.Properties.MaxLength = 7
        Me.ctxtEmployeecode.Size = New System.Drawing.Size(232, 22)
        Me.ctxtEmployeecode.StyleController = Me.stccTextController
        Me.ctxtEmployeecode.TabIndex = 0
        '
        'lblDepartment
        '
        Me.lblDepartment.Location = New System.Drawing.Point(11, 155)
        Me.lblDepartment.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblDepartment.Name = "lblDepartment"
        Me.lblDepartment.Size = New System.Drawing.Size(72, 16)
        Me.lblDepartment.StyleController = Me.stccLabelController
        Me.lblDepartment.TabIndex = 7
        Me.lblDepartment.Text = "Department"
        '
        'lblRelievingdate
        '
        Me.lblRelievingdate.Location = New System.Drawing.Point(399, 180)
        Me.lblRelievingdate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblRelievingdate.Name = "lblRelievingdate"
        Me.lblRelievingdate.Size = New System.Drawing.Size(88, 16)
        Me.lblRelievingdate.StyleController = Me.stccLabelController
        Me.lblRelievingdate.TabIndex = 9
        Me.lblRelievingdate.Text = "Relieving Date"
        '
        'lblJoiningdate
        '
        Me.lblJoiningdate.Location = New System.Drawing.Point(11, 180)
        Me.lblJoiningdate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblJoiningdate.Name = "lblJoiningdate"
        Me.lblJoiningdate.Size = New System.Drawing.Size(77, 16)
        Me.lblJoiningdate.StyleController = Me.stccLabelController
        Me.lblJoiningdate.TabIndex = 8
        Me.lblJoiningdate.Text = "Joining Date"
        '
        'lblZone
        '
        Me.lblZone.Location = New System.Drawing.Point(11, 130)
        Me.lblZone.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblZone.Name = "lblZone"
        Me.lblZone.Size = New System.Drawing.Size(30, 16)
        Me.lblZone.StyleController = Me.stccLabelController
        Me.lblZone.TabIndex = 6
        Me.lblZone.Text = "Zone"
        '
        'lblBranchname
        '
        Me.lblBranchname.Location = New System.Drawing.Point(11, 105)
        Me.lblBranchname.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblBranchname.Name = "lblBranchname"
        Me.lblBranchname.Size = New System.Drawing.Size(81, 16)
        Me.lblBranchname.StyleController = Me.stccLabelController
        Me.lblBranchname.TabIndex = 5
        Me.lblBranchname.Text = "Branch Name"
        '
        'lblPannumber
        '
        Me.lblPannumber.Location = New System.Drawing.Point(411, 80)
        Me.lblPannumber.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblPannumber.Name = "lblPannumber"
        Me.lblPannumber.Size = New System.Drawing.Size(78, 16)
        Me.lblPannumber.StyleController = Me.stccLabelController
        Me.lblPannumber.TabIndex = 4
        Me.lblPannumber.Text = "PAN Number"
        '
        'lblEmployeetype
        '
        Me.lblEmployeetype.Location = New System.Drawing.Point(11, 80)
        Me.lblEmployeetype.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblEmployeetype.Name = "lblEmployeetype"
        Me.lblEmployeetype.Size = New System.Drawing.Size(27, 16)
        Me.lblEmployeetype.StyleController = Me.stccLabelController
        Me.lblEmployeetype.TabIndex = 3
        Me.lblEmployeetype.Text = "Type"
        '
        'lblEmployeename
        '
        Me.lblEmployeename.Location = New System.Drawing.Point(11, 55)
        Me.lblEmployeename.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblEmployeename.Name = "lblEmployeename"
        Me.lblEmployeename.Size = New System.Drawing.Size(35, 16)
        Me.lblEmployeename.StyleController = Me.stccLabelController
        Me.lblEmployeename.TabIndex = 2
        Me.lblEmployeename.Text = "Name"
        '
        'lblEmployeecode
        '
        Me.lblEmployeecode.Location = New System.Drawing.Point(11, 30)
        Me.lblEmployeecode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblEmployeecode.Name = "lblEmployeecode"
        Me.lblEmployeecode.Size = New System.Drawing.Size(30, 16)
        Me.lblEmployeecode.StyleController = Me.stccLabelController
        Me.lblEmployeecode.TabIndex = 1
        Me.lblEmployeecode.Text = "Code"
        '
        'pnDetails
        '
        Me.pnDetails.Controls.Add(Me.gcEmployeedetails)
        Me.pnDetails.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnDetails.Location = New System.Drawing.Point(0, 29)
        Me.pnDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnDetails.Name = "pnDetails"
        Me.pnDetails.Size = New System.Drawing.Size(705, 306)
        Me.pnDetails.TabIndex = 6
        '
        'pnGrid
        '
        Me.pnGrid.Controls.Add(Me.grEmployeeDetails)
        Me.pnGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnGrid.Location = New System.Drawing.Point(0, 335)
        Me.pnGrid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pnGrid.Name = "pnGrid"
        Me.pnGrid.Size = New System.Drawing.Size(705, 171)
        Me.pnGrid.TabIndex = 12
        '
        'grEmployeeDetails
        '
        Me.grEmployeeDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grEmployeeDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grEmployeeDetails.Location = New System.Drawing.Point(2, 2)
        Me.grEmployeeDetails.MainView = Me.grvwEmployee
        Me.grEmployeeDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grEmployeeDetails.MenuManager = Me.brMainMenu
        Me.grEmployeeDetails.Name = "grEmployeeDetails"
        Me.grEmployeeDetails.Size = New System.Drawing.Size(701, 167)
        Me.grEmployeeDetails.TabIndex = 0
        Me.grEmployeeDetails.ToolTipController = Me.ToolTipController
        Me.grEmployeeDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwEmployee})
        '
        'grvwEmployee
        '
        Me.grvwEmployee.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.grvwEmployee.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grvwEmployee.Appearance.HeaderPanel.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Center
        Me.grvwEmployee.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.grvwEmployee.ColumnPanelRowHeight = 40
        Me.grvwEmployee.GridControl = Me.grEmployeeDetails
        Me.grvwEmployee.Name = "grvwEmployee"
        Me.grvwEmployee.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grvwEmployee.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grvwEmployee.OptionsBehavior.Editable = False
        Me.grvwEmployee.OptionsCustomization.AllowColumnMoving = False
        Me.grvwEmployee.OptionsView.ShowGroupPanel = False
        '
        'frmEmployee
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(705, 506)
        Me.Controls.Add(Me.pnGrid)
        Me.Controls.Add(Me.pnDetails)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "frmEmployee"
        Me.Text = "Employee Master"
        CType(Me.dtxtJoiningdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtxtJoiningdate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgEmployeeMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcEmployeedetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcEmployeedetails.ResumeLayout(False)
        Me.gcEmployeedetails.PerformLayout()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtIPVEmpCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtckycOrgname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leBranch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leZonalCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtDesignation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCkycFICode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtckycRegcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtckycBrcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtckycEmpcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ccboEmployeetype.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtxtRelievingdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtxtRelievingdate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtDepartment.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPannumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtEmployeename.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtEmployeecode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnDetails.ResumeLayout(False)
        CType(Me.pnGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnGrid.ResumeLayout(False)
        CType(Me.grEmployeeDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwEmployee, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
