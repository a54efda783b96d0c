Partial Class FrmutiRmmaster
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmutiRmmaster))
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.imgProductMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.GrpRMDetails = New DevExpress.XtraEditors.GroupControl()
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl()
        Me.GrConRmMaster = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GrVwRmMaster = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ctxtEmployeeCode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtEmployeeType = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtEmployeeName = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtPANNumber = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtDepartment = New DevExpress.XtraEditors.TextEdit()
        Me.dtxtJoiningDate = New DevExpress.XtraEditors.DateEdit()
        Me.dtxtRelievingdate = New DevExpress.XtraEditors.DateEdit()
        Me.CbBranchcode = New DevExpress.XtraEditors.LookUpEdit()
        Me.CbZone = New DevExpress.XtraEditors.LookUpEdit()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.SimpleLabelItem9 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem8 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem7 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem6 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem5 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem4 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem3 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem2 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.SimpleLabelItem1 = New DevExpress.XtraLayout.SimpleLabelItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgProductMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrpRMDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpRMDetails.SuspendLayout()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl2.SuspendLayout()
        CType(Me.GrConRmMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrVwRmMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtEmployeeCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtEmployeeType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtEmployeeName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPANNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtDepartment.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtxtJoiningDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtxtJoiningDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtxtRelievingdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtxtRelievingdate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CbBranchcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CbZone.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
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
        Me.brMainMenu.Images = Me.imgProductMaster
        Me.brMainMenu.LargeImages = Me.imgProductMaster
        Me.brMainMenu.MaxItemId = 1
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.Bar1.Text = "Product Master"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(661, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 474)
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(661, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 445)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(661, 29)
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 445)
        '
        'imgProductMaster
        '
        Me.imgProductMaster.ImageStream = CType(resources.GetObject("imgProductMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgProductMaster.Images.SetKeyName(0, "ADD.png")
        Me.imgProductMaster.Images.SetKeyName(1, "EDIT.png")
        Me.imgProductMaster.Images.SetKeyName(2, "DELETE.png")
        Me.imgProductMaster.Images.SetKeyName(3, "LD_SAVE.png")
        Me.imgProductMaster.Images.SetKeyName(4, "LD_EXCEL.png")
        Me.imgProductMaster.Images.SetKeyName(5, "SEARCH.png")
        Me.imgProductMaster.Images.SetKeyName(6, "LD_Browse.png")
        Me.imgProductMaster.Images.SetKeyName(7, "NEW EXIT 24-1.png")
        Me.imgProductMaster.Images.SetKeyName(8, "PRINTER.png")
        Me.imgProductMaster.Images.SetKeyName(9, "REFRESH.png")
        Me.imgProductMaster.Images.SetKeyName(10, "OK.png")
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.GrpRMDetails
        Me.LayoutControlItem10.CustomizationFormText = "LayoutControlItem10"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(15, 14)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(642, 430)
        Me.LayoutControlItem10.Text = "LayoutControlItem10"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextToControlDistance = 0
        Me.LayoutControlItem10.TextVisible = False
        '
        'GrpRMDetails
        '
        Me.GrpRMDetails.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.GrpRMDetails.AppearanceCaption.Options.UseFont = True
        Me.GrpRMDetails.Controls.Add(Me.LayoutControl2)
        Me.GrpRMDetails.Controls.Add(Me.DNFillDisplay)
        Me.GrpRMDetails.Location = New System.Drawing.Point(17, 16)
        Me.GrpRMDetails.Name = "GrpRMDetails"
        Me.GrpRMDetails.Size = New System.Drawing.Size(638, 426)
        Me.GrpRMDetails.TabIndex = 0
        Me.GrpRMDetails.Text = "RM Details"
        Me.GrpRMDetails.UseDisabledStatePainter = False
        '
        'DNFillDisplay
        '
        Me.DNFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.DNFillDisplay.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.DNFillDisplay.Location = New System.Drawing.Point(459, 0)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(159, 21)
        Me.DNFillDisplay.TabIndex = 234
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.Center
        Me.DNFillDisplay.TextStringFormat = "{0}/{1}"
        '
        'LayoutControl2
        '
        Me.LayoutControl2.Controls.Add(Me.CbZone)
        Me.LayoutControl2.Controls.Add(Me.CbBranchcode)
        Me.LayoutControl2.Controls.Add(Me.dtxtRelievingdate)
        Me.LayoutControl2.Controls.Add(Me.dtxtJoiningDate)
        Me.LayoutControl2.Controls.Add(Me.ctxtDepartment)
        Me.LayoutControl2.Controls.Add(Me.ctxtPANNumber)
        Me.LayoutControl2.Controls.Add(Me.ctxtEmployeeName)
        Me.LayoutControl2.Controls.Add(Me.ctxtEmployeeType)
        Me.LayoutControl2.Controls.Add(Me.ctxtEmployeeCode)
        Me.LayoutControl2.Controls.Add(Me.GrConRmMaster)
        Me.LayoutControl2.Location = New System.Drawing.Point(2, 21)
        Me.LayoutControl2.Name = "LayoutControl2"
        Me.LayoutControl2.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(730, 338, 250, 350)
        Me.LayoutControl2.Root = Me.LayoutControlGroup2
        Me.LayoutControl2.Size = New System.Drawing.Size(630, 396)
        Me.LayoutControl2.TabIndex = 235
        '
        'GrConRmMaster
        '
        Me.GrConRmMaster.Location = New System.Drawing.Point(12, 132)
        Me.GrConRmMaster.MainView = Me.GrVwRmMaster
        Me.GrConRmMaster.MenuManager = Me.brMainMenu
        Me.GrConRmMaster.Name = "GrConRmMaster"
        Me.GrConRmMaster.Size = New System.Drawing.Size(606, 252)
        Me.GrConRmMaster.TabIndex = 14
        Me.GrConRmMaster.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GrVwRmMaster, Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.GrConRmMaster
        Me.GridView1.Name = "GridView1"
        '
        'GrVwRmMaster
        '
        Me.GrVwRmMaster.Appearance.ViewCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.GrVwRmMaster.Appearance.ViewCaption.Options.UseFont = True
        Me.GrVwRmMaster.GridControl = Me.GrConRmMaster
        Me.GrVwRmMaster.Name = "GrVwRmMaster"
        Me.GrVwRmMaster.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.GrVwRmMaster.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.GrVwRmMaster.OptionsBehavior.Editable = False
        Me.GrVwRmMaster.OptionsBehavior.ReadOnly = True
        Me.GrVwRmMaster.OptionsView.ShowGroupPanel = False
        '
        'ctxtEmployeeCode
        '
        Me.ctxtEmployeeCode.Location = New System.Drawing.Point(118, 12)
        Me.ctxtEmployeeCode.Name = "ctxtEmployeeCode"
        Me.ctxtEmployeeCode.Properties.MaxLength = 7
        Me.ctxtEmployeeCode.Properties.ReadOnly = True
        Me.ctxtEmployeeCode.Size = New System.Drawing.Size(185, 20)
        Me.ctxtEmployeeCode.StyleController = Me.stccTextController
        Me.ctxtEmployeeCode.TabIndex = 0
        '
        'ctxtEmployeeType
        '
        Me.ctxtEmployeeType.Location = New System.Drawing.Point(404, 12)
        Me.ctxtEmployeeType.MenuManager = Me.brMainMenu
        Me.ctxtEmployeeType.Name = "ctxtEmployeeType"
        Me.ctxtEmployeeType.Size = New System.Drawing.Size(214, 20)
        Me.ctxtEmployeeType.StyleController = Me.stccTextController
        Me.ctxtEmployeeType.TabIndex = 1
        '
        'ctxtEmployeeName
        '
        Me.ctxtEmployeeName.Location = New System.Drawing.Point(118, 36)
        Me.ctxtEmployeeName.MenuManager = Me.brMainMenu
        Me.ctxtEmployeeName.Name = "ctxtEmployeeName"
        Me.ctxtEmployeeName.Size = New System.Drawing.Size(500, 20)
        Me.ctxtEmployeeName.StyleController = Me.stccTextController
        Me.ctxtEmployeeName.TabIndex = 2
        '
        'ctxtPANNumber
        '
        Me.ctxtPANNumber.Location = New System.Drawing.Point(118, 60)
        Me.ctxtPANNumber.MenuManager = Me.brMainMenu
        Me.ctxtPANNumber.Name = "ctxtPANNumber"
        Me.ctxtPANNumber.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtPANNumber.Properties.MaxLength = 10
        Me.ctxtPANNumber.Size = New System.Drawing.Size(184, 20)
        Me.ctxtPANNumber.StyleController = Me.stccTextController
        Me.ctxtPANNumber.TabIndex = 3
        '
        'ctxtDepartment
        '
        Me.ctxtDepartment.Location = New System.Drawing.Point(404, 84)
        Me.ctxtDepartment.MenuManager = Me.brMainMenu
        Me.ctxtDepartment.Name = "ctxtDepartment"
        Me.ctxtDepartment.Size = New System.Drawing.Size(214, 20)
        Me.ctxtDepartment.StyleController = Me.stccTextController
        Me.ctxtDepartment.TabIndex = 6
        '
        'dtxtJoiningDate
        '
        Me.dtxtJoiningDate.EditValue = Nothing
        Me.dtxtJoiningDate.Location = New System.Drawing.Point(118, 108)
        Me.dtxtJoiningDate.MenuManager = Me.brMainMenu
        Me.dtxtJoiningDate.Name = "dtxtJoiningDate"
        Me.dtxtJoiningDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtxtJoiningDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtxtJoiningDate.Size = New System.Drawing.Size(184, 20)
        Me.dtxtJoiningDate.StyleController = Me.stccTextController
        Me.dtxtJoiningDate.TabIndex = 7
        '
        'dtxtRelievingdate
        '
        Me.dtxtRelievingdate.EditValue = Nothing
        Me.dtxtRelievingdate.Location = New System.Drawing.Point(404, 108)
        Me.dtxtRelievingdate.MenuManager = Me.brMainMenu
        Me.dtxtRelievingdate.Name = "dtxtRelievingdate"
        Me.dtxtRelievingdate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtxtRelievingdate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtxtRelievingdate.Size = New System.Drawing.Size(214, 20)
        Me.dtxtRelievingdate.StyleController = Me.stccTextController
        Me.dtxtRelievingdate.TabIndex = 8
        '
        'CbBranchcode
        '
        Me.CbBranchcode.Location = New System.Drawing.Point(404, 60)
        Me.CbBranchcode.MenuManager = Me.brMainMenu
        Me.CbBranchcode.Name = "CbBranchcode"
        Me.CbBranchcode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CbBranchcode.Properties.NullText = ""
        Me.CbBranchcode.Size = New System.Drawing.Size(214, 20)
        Me.CbBranchcode.StyleController = Me.stccTextController
        Me.CbBranchcode.TabIndex = 11
        '
        'CbZone
        '
        Me.CbZone.Location = New System.Drawing.Point(118, 84)
        Me.CbZone.MenuManager = Me.brMainMenu
        Me.CbZone.Name = "CbZone"
        Me.CbZone.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.CbZone.Properties.NullText = ""
        Me.CbZone.Size = New System.Drawing.Size(184, 20)
        Me.CbZone.StyleController = Me.stccTextController
        Me.CbZone.TabIndex = 12
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.LayoutControlGroup2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup2.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem9, Me.LayoutControlItem8, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.LayoutControlItem11, Me.SimpleLabelItem1, Me.SimpleLabelItem2, Me.SimpleLabelItem3, Me.SimpleLabelItem4, Me.SimpleLabelItem5, Me.SimpleLabelItem6, Me.SimpleLabelItem7, Me.SimpleLabelItem8, Me.SimpleLabelItem9})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "Root"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(630, 396)
        Me.LayoutControlGroup2.Text = "Root"
        Me.LayoutControlGroup2.TextVisible = False
        '
        'SimpleLabelItem9
        '
        Me.SimpleLabelItem9.AllowHotTrack = False
        Me.SimpleLabelItem9.CustomizationFormText = "Relieving Date"
        Me.SimpleLabelItem9.Location = New System.Drawing.Point(294, 96)
        Me.SimpleLabelItem9.Name = "SimpleLabelItem9"
        Me.SimpleLabelItem9.Size = New System.Drawing.Size(93, 24)
        Me.SimpleLabelItem9.Spacing = New DevExpress.XtraLayout.Utils.Padding(5, 0, 0, 0)
        Me.SimpleLabelItem9.Text = "Relieving Date"
        Me.SimpleLabelItem9.TextSize = New System.Drawing.Size(78, 14)
        '
        'SimpleLabelItem8
        '
        Me.SimpleLabelItem8.AllowHotTrack = False
        Me.SimpleLabelItem8.CustomizationFormText = "Joining Date"
        Me.SimpleLabelItem8.Location = New System.Drawing.Point(0, 96)
        Me.SimpleLabelItem8.Name = "SimpleLabelItem8"
        Me.SimpleLabelItem8.Size = New System.Drawing.Size(101, 24)
        Me.SimpleLabelItem8.Spacing = New DevExpress.XtraLayout.Utils.Padding(5, 0, 0, 0)
        Me.SimpleLabelItem8.Text = "Joining Date"
        Me.SimpleLabelItem8.TextSize = New System.Drawing.Size(78, 14)
        '
        'SimpleLabelItem7
        '
        Me.SimpleLabelItem7.AllowHotTrack = False
        Me.SimpleLabelItem7.CustomizationFormText = "Department"
        Me.SimpleLabelItem7.Location = New System.Drawing.Point(294, 72)
        Me.SimpleLabelItem7.Name = "SimpleLabelItem7"
        Me.SimpleLabelItem7.Size = New System.Drawing.Size(93, 24)
        Me.SimpleLabelItem7.Spacing = New DevExpress.XtraLayout.Utils.Padding(5, 0, 0, 0)
        Me.SimpleLabelItem7.Text = "Department"
        Me.SimpleLabelItem7.TextSize = New System.Drawing.Size(78, 14)
        '
        'SimpleLabelItem6
        '
        Me.SimpleLabelItem6.AllowHotTrack = False
        Me.SimpleLabelItem6.CustomizationFormText = "Zone"
        Me.SimpleLabelItem6.Location = New System.Drawing.Point(0, 72)
        Me.SimpleLabelItem6.Name = "SimpleLabelItem6"
        Me.SimpleLabelItem6.Size = New System.Drawing.Size(101, 24)
        Me.SimpleLabelItem6.Spacing = New DevExpress.XtraLayout.Utils.Padding(5, 0, 0, 0)
        Me.SimpleLabelItem6.Text = "Zone"
        Me.SimpleLabelItem6.TextSize = New System.Drawing.Size(78, 14)
        '
        'SimpleLabelItem5
        '
        Me.SimpleLabelItem5.AllowHotTrack = False
        Me.SimpleLabelItem5.CustomizationFormText = "Branch Code"
        Me.SimpleLabelItem5.Location = New System.Drawing.Point(294, 48)
        Me.SimpleLabelItem5.Name = "SimpleLabelItem5"
        Me.SimpleLabelItem5.Size = New System.Drawing.Size(93, 24)
        Me.SimpleLabelItem5.Spacing = New DevExpress.XtraLayout.Utils.Padding(5, 0, 0, 0)
        Me.SimpleLabelItem5.Text = "Branch Code"
        Me.SimpleLabelItem5.TextSize = New System.Drawing.Size(78, 14)
        '
        'SimpleLabelItem4
        '
        Me.SimpleLabelItem4.AllowHotTrack = False
        Me.SimpleLabelItem4.CustomizationFormText = "PAN Number"
        Me.SimpleLabelItem4.Location = New System.Drawing.Point(0, 48)
        Me.SimpleLabelItem4.Name = "SimpleLabelItem4"
        Me.SimpleLabelItem4.Size = New System.Drawing.Size(101, 24)
        Me.SimpleLabelItem4.Spacing = New DevExpress.XtraLayout.Utils.Padding(5, 0, 0, 0)
        Me.SimpleLabelItem4.Text = "PAN Number"
        Me.SimpleLabelItem4.TextSize = New System.Drawing.Size(78, 14)
        '
        'SimpleLabelItem3
        '
        Me.SimpleLabelItem3.AllowHotTrack = False
        Me.SimpleLabelItem3.CustomizationFormText = "Employee Code"
        Me.SimpleLabelItem3.Location = New System.Drawing.Point(0, 24)
        Me.SimpleLabelItem3.Name = "SimpleLabelItem3"
        Me.SimpleLabelItem3.Size = New System.Drawing.Size(101, 24)
        Me.SimpleLabelItem3.Spacing = New DevExpress.XtraLayout.Utils.Padding(5, 0, 0, 0)
        Me.SimpleLabelItem3.Text = "Employee Name"
        Me.SimpleLabelItem3.TextSize = New System.Drawing.Size(78, 14)
        '
        'SimpleLabelItem2
        '
        Me.SimpleLabelItem2.AllowHotTrack = False
        Me.SimpleLabelItem2.CustomizationFormText = "Employee Code"
        Me.SimpleLabelItem2.Location = New System.Drawing.Point(295, 0)
        Me.SimpleLabelItem2.Name = "SimpleLabelItem2"
        Me.SimpleLabelItem2.Size = New System.Drawing.Size(92, 24)
        Me.SimpleLabelItem2.Spacing = New DevExpress.XtraLayout.Utils.Padding(5, 0, 0, 0)
        Me.SimpleLabelItem2.Text = "Employee Type"
        Me.SimpleLabelItem2.TextSize = New System.Drawing.Size(78, 14)
        '
        'SimpleLabelItem1
        '
        Me.SimpleLabelItem1.AllowHotTrack = False
        Me.SimpleLabelItem1.CustomizationFormText = "Employee Code"
        Me.SimpleLabelItem1.Location = New System.Drawing.Point(0, 0)
        Me.SimpleLabelItem1.Name = "SimpleLabelItem1"
        Me.SimpleLabelItem1.Size = New System.Drawing.Size(101, 24)
        Me.SimpleLabelItem1.Spacing = New DevExpress.XtraLayout.Utils.Padding(5, 0, 0, 0)
        Me.SimpleLabelItem1.Text = "Employee Code"
        Me.SimpleLabelItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.SimpleLabelItem1.TextSize = New System.Drawing.Size(50, 20)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.GrConRmMaster
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 120)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(610, 256)
        Me.LayoutControlItem11.Text = "LayoutControlItem11"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextToControlDistance = 0
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.ctxtDepartment
        Me.LayoutControlItem7.CustomizationFormText = "Department"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(387, 72)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(223, 24)
        Me.LayoutControlItem7.Spacing = New DevExpress.XtraLayout.Utils.Padding(5, 0, 0, 0)
        Me.LayoutControlItem7.Text = "Department"
        Me.LayoutControlItem7.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextToControlDistance = 0
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.CbZone
        Me.LayoutControlItem6.CustomizationFormText = "Zone"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(101, 72)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(193, 24)
        Me.LayoutControlItem6.Spacing = New DevExpress.XtraLayout.Utils.Padding(5, 0, 0, 0)
        Me.LayoutControlItem6.Text = "Zone"
        Me.LayoutControlItem6.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextToControlDistance = 0
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.CbBranchcode
        Me.LayoutControlItem5.CustomizationFormText = "Branch Code"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(387, 48)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(223, 24)
        Me.LayoutControlItem5.Spacing = New DevExpress.XtraLayout.Utils.Padding(5, 0, 0, 0)
        Me.LayoutControlItem5.Text = "Branch Code"
        Me.LayoutControlItem5.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextToControlDistance = 0
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ctxtPANNumber
        Me.LayoutControlItem4.CustomizationFormText = "PAN Number"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(101, 48)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(193, 24)
        Me.LayoutControlItem4.Spacing = New DevExpress.XtraLayout.Utils.Padding(5, 0, 0, 0)
        Me.LayoutControlItem4.Text = "PAN Number"
        Me.LayoutControlItem4.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem4.TextToControlDistance = 0
        Me.LayoutControlItem4.TextVisible = False
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.dtxtJoiningDate
        Me.LayoutControlItem8.CustomizationFormText = "Joining Date"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(101, 96)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(193, 24)
        Me.LayoutControlItem8.Spacing = New DevExpress.XtraLayout.Utils.Padding(5, 0, 0, 0)
        Me.LayoutControlItem8.Text = "Joining Date"
        Me.LayoutControlItem8.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextToControlDistance = 0
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.dtxtRelievingdate
        Me.LayoutControlItem9.CustomizationFormText = "Relieving Date"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(387, 96)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(223, 24)
        Me.LayoutControlItem9.Spacing = New DevExpress.XtraLayout.Utils.Padding(5, 0, 0, 0)
        Me.LayoutControlItem9.Text = "Relieving Date"
        Me.LayoutControlItem9.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextToControlDistance = 0
        Me.LayoutControlItem9.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ctxtEmployeeName
        Me.LayoutControlItem3.CustomizationFormText = "Employee Name"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(101, 24)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(509, 24)
        Me.LayoutControlItem3.Spacing = New DevExpress.XtraLayout.Utils.Padding(5, 0, 0, 0)
        Me.LayoutControlItem3.Text = "Employee Name"
        Me.LayoutControlItem3.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem3.TextToControlDistance = 0
        Me.LayoutControlItem3.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ctxtEmployeeType
        Me.LayoutControlItem2.CustomizationFormText = "Employee Type"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(387, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(223, 24)
        Me.LayoutControlItem2.Spacing = New DevExpress.XtraLayout.Utils.Padding(5, 0, 0, 0)
        Me.LayoutControlItem2.Text = "Employee Code"
        Me.LayoutControlItem2.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextToControlDistance = 0
        Me.LayoutControlItem2.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.ctxtEmployeeCode
        Me.LayoutControlItem1.CustomizationFormText = "Employee Code"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(101, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(194, 24)
        Me.LayoutControlItem1.Spacing = New DevExpress.XtraLayout.Utils.Padding(5, 0, 0, 0)
        Me.LayoutControlItem1.Text = "Employee Code"
        Me.LayoutControlItem1.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextToControlDistance = 0
        Me.LayoutControlItem1.TextVisible = False
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem10})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(661, 445)
        Me.LayoutControlGroup1.Text = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.GrpRMDetails)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 29)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(447, 132, 250, 350)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(661, 445)
        Me.LayoutControl1.TabIndex = 4
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'FrmutiRmmaster
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(661, 474)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmutiRmmaster"
        Me.Text = "RM Master"
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgProductMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrpRMDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpRMDetails.ResumeLayout(False)
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl2.ResumeLayout(False)
        CType(Me.GrConRmMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrVwRmMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtEmployeeCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtEmployeeType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtEmployeeName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPANNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtDepartment.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtxtJoiningDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtxtJoiningDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtxtRelievingdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtxtRelievingdate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CbBranchcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CbZone.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SimpleLabelItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub


    Private components As System.ComponentModel.IContainer
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents imgProductMaster As DevExpress.Utils.ImageCollection
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents GrpRMDetails As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LayoutControl2 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents CbZone As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents CbBranchcode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents dtxtRelievingdate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents dtxtJoiningDate As DevExpress.XtraEditors.DateEdit
    Friend WithEvents ctxtDepartment As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtPANNumber As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtEmployeeName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtEmployeeType As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtEmployeeCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents GrConRmMaster As DevExpress.XtraGrid.GridControl
    Friend WithEvents GrVwRmMaster As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem1 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem9 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem8 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem7 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem11 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents SimpleLabelItem1 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem2 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem3 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem4 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem5 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem6 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem7 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem8 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents SimpleLabelItem9 As DevExpress.XtraLayout.SimpleLabelItem
    Friend WithEvents DNFillDisplay As DevExpress.XtraEditors.DataNavigator
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents LayoutControlItem10 As DevExpress.XtraLayout.LayoutControlItem
End Class
