Partial Class frmComRpt_new
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmComRpt_new))
        Me.BarManagerRptAll = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.imglist = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.Panelrdoption = New DevExpress.XtraEditors.PanelControl()
        Me.rdoption = New DevExpress.XtraEditors.RadioGroup()
        Me.lblStyleController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.PanelInward = New DevExpress.XtraEditors.PanelControl()
        Me.rdoptionInward = New DevExpress.XtraEditors.RadioGroup()
        Me.chkPageSkip = New DevExpress.XtraEditors.CheckEdit()
        Me.ddpFromdate = New DevExpress.XtraEditors.DateEdit()
        Me.ddpTodate = New DevExpress.XtraEditors.DateEdit()
        Me.LESendOutput = New DevExpress.XtraEditors.LookUpEdit()
        Me.cTxtFileName = New DevExpress.XtraEditors.TextEdit()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.grpReportDest = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lblSendOutput = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.grpDateSelection = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem8 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem9 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControl2 = New DevExpress.XtraLayout.LayoutControl()
        Me.UsrRptComFilter1 = New WindowsApplication1.usrRptComFilter()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.BarManagerRptAll, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imglist, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.Panelrdoption, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panelrdoption.SuspendLayout()
        CType(Me.rdoption.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblStyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelInward, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelInward.SuspendLayout()
        CType(Me.rdoptionInward.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkPageSkip.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpFromdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpFromdate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpTodate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpTodate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LESendOutput.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtFileName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpReportDest, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblSendOutput, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpDateSelection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl2.SuspendLayout()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BarManagerRptAll
        '
        Me.BarManagerRptAll.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BarManagerRptAll.DockControls.Add(Me.barDockControlTop)
        Me.BarManagerRptAll.DockControls.Add(Me.barDockControlBottom)
        Me.BarManagerRptAll.DockControls.Add(Me.barDockControlLeft)
        Me.BarManagerRptAll.DockControls.Add(Me.barDockControlRight)
        Me.BarManagerRptAll.Form = Me
        Me.BarManagerRptAll.HideBarsWhenMerging = False
        Me.BarManagerRptAll.Images = Me.imglist
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.BarAppearance.Normal.Options.UseFont = True
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.Text = "Tools"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.barDockControlTop.Appearance.Options.UseFont = True
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManagerRptAll
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(1081, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 538)
        Me.barDockControlBottom.Manager = Me.BarManagerRptAll
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(1081, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.BarManagerRptAll
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 509)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1081, 29)
        Me.barDockControlRight.Manager = Me.BarManagerRptAll
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 509)
        '
        'imglist
        '
        Me.imglist.ImageSize = New System.Drawing.Size(24, 24)
        Me.imglist.ImageStream = CType(resources.GetObject("imglist.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imglist.Images.SetKeyName(0, "EXCEL_Close.png")
        Me.imglist.Images.SetKeyName(1, "EXCEL_Save.png")
        Me.imglist.Images.SetKeyName(2, "EXCEL_Show.png")
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.Panelrdoption)
        Me.LayoutControl1.Controls.Add(Me.PanelInward)
        Me.LayoutControl1.Controls.Add(Me.chkPageSkip)
        Me.LayoutControl1.Controls.Add(Me.ddpFromdate)
        Me.LayoutControl1.Controls.Add(Me.ddpTodate)
        Me.LayoutControl1.Controls.Add(Me.LESendOutput)
        Me.LayoutControl1.Controls.Add(Me.cTxtFileName)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 29)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(710, 0, 650, 400)
        Me.LayoutControl1.Root = Me.Root
        Me.LayoutControl1.Size = New System.Drawing.Size(1081, 117)
        Me.LayoutControl1.StyleController = Me.lblStyleController
        Me.LayoutControl1.TabIndex = 5
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'Panelrdoption
        '
        Me.Panelrdoption.Controls.Add(Me.rdoption)
        Me.Panelrdoption.Location = New System.Drawing.Point(612, 22)
        Me.Panelrdoption.Name = "Panelrdoption"
        Me.Panelrdoption.Size = New System.Drawing.Size(86, 44)
        Me.Panelrdoption.TabIndex = 12
        Me.Panelrdoption.Visible = False
        '
        'rdoption
        '
        Me.rdoption.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rdoption.Location = New System.Drawing.Point(2, 2)
        Me.rdoption.MenuManager = Me.BarManagerRptAll
        Me.rdoption.Name = "rdoption"
        Me.rdoption.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.rdoption.Properties.Columns = 1
        Me.rdoption.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Excel"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "PDF")})
        Me.rdoption.Size = New System.Drawing.Size(82, 40)
        Me.rdoption.StyleController = Me.lblStyleController
        Me.rdoption.TabIndex = 9
        '
        'lblStyleController
        '
        Me.lblStyleController.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStyleController.Appearance.Options.UseFont = True
        Me.lblStyleController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblStyleController.AppearanceDisabled.Options.UseFont = True
        Me.lblStyleController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblStyleController.AppearanceDropDown.Options.UseFont = True
        Me.lblStyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblStyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.lblStyleController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblStyleController.AppearanceFocused.Options.UseFont = True
        Me.lblStyleController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.lblStyleController.AppearanceReadOnly.Options.UseFont = True
        '
        'PanelInward
        '
        Me.PanelInward.Controls.Add(Me.rdoptionInward)
        Me.PanelInward.Location = New System.Drawing.Point(514, 22)
        Me.PanelInward.Name = "PanelInward"
        Me.PanelInward.Size = New System.Drawing.Size(94, 44)
        Me.PanelInward.TabIndex = 11
        Me.PanelInward.Visible = False
        '
        'rdoptionInward
        '
        Me.rdoptionInward.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rdoptionInward.Location = New System.Drawing.Point(2, 2)
        Me.rdoptionInward.MenuManager = Me.BarManagerRptAll
        Me.rdoptionInward.Name = "rdoptionInward"
        Me.rdoptionInward.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.rdoptionInward.Properties.Columns = 1
        Me.rdoptionInward.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Inbox"), New DevExpress.XtraEditors.Controls.RadioGroupItem(Nothing, "Outbox")})
        Me.rdoptionInward.Size = New System.Drawing.Size(90, 40)
        Me.rdoptionInward.StyleController = Me.lblStyleController
        Me.rdoptionInward.TabIndex = 8
        '
        'chkPageSkip
        '
        Me.chkPageSkip.Location = New System.Drawing.Point(514, 85)
        Me.chkPageSkip.MenuManager = Me.BarManagerRptAll
        Me.chkPageSkip.Name = "chkPageSkip"
        Me.chkPageSkip.Properties.Caption = "&Page Skip"
        Me.chkPageSkip.Size = New System.Drawing.Size(184, 20)
        Me.chkPageSkip.StyleController = Me.LayoutControl1
        Me.chkPageSkip.TabIndex = 10
        '
        'ddpFromdate
        '
        Me.ddpFromdate.EditValue = Nothing
        Me.ddpFromdate.Location = New System.Drawing.Point(381, 43)
        Me.ddpFromdate.MenuManager = Me.BarManagerRptAll
        Me.ddpFromdate.Name = "ddpFromdate"
        Me.ddpFromdate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpFromdate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpFromdate.Size = New System.Drawing.Size(117, 22)
        Me.ddpFromdate.StyleController = Me.LayoutControl1
        Me.ddpFromdate.TabIndex = 7
        '
        'ddpTodate
        '
        Me.ddpTodate.EditValue = Nothing
        Me.ddpTodate.Location = New System.Drawing.Point(381, 69)
        Me.ddpTodate.MenuManager = Me.BarManagerRptAll
        Me.ddpTodate.Name = "ddpTodate"
        Me.ddpTodate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpTodate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpTodate.Size = New System.Drawing.Size(117, 22)
        Me.ddpTodate.StyleController = Me.LayoutControl1
        Me.ddpTodate.TabIndex = 6
        '
        'LESendOutput
        '
        Me.LESendOutput.EnterMoveNextControl = True
        Me.LESendOutput.Location = New System.Drawing.Point(130, 43)
        Me.LESendOutput.MenuManager = Me.BarManagerRptAll
        Me.LESendOutput.Name = "LESendOutput"
        Me.LESendOutput.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.LESendOutput.Size = New System.Drawing.Size(117, 22)
        Me.LESendOutput.StyleController = Me.LayoutControl1
        Me.LESendOutput.TabIndex = 5
        '
        'cTxtFileName
        '
        Me.cTxtFileName.Location = New System.Drawing.Point(130, 69)
        Me.cTxtFileName.MenuManager = Me.BarManagerRptAll
        Me.cTxtFileName.Name = "cTxtFileName"
        Me.cTxtFileName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.cTxtFileName.Properties.Appearance.Options.UseFont = True
        Me.cTxtFileName.Size = New System.Drawing.Size(117, 20)
        Me.cTxtFileName.StyleController = Me.LayoutControl1
        Me.cTxtFileName.TabIndex = 4
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.grpReportDest, Me.grpDateSelection, Me.EmptySpaceItem4, Me.EmptySpaceItem7, Me.EmptySpaceItem8, Me.LayoutControlItem8, Me.LayoutControlItem9, Me.EmptySpaceItem3, Me.EmptySpaceItem2, Me.EmptySpaceItem1, Me.EmptySpaceItem5, Me.EmptySpaceItem9, Me.LayoutControlItem2})
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(1081, 117)
        Me.Root.TextVisible = False
        '
        'grpReportDest
        '
        Me.grpReportDest.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpReportDest.AppearanceGroup.Options.UseFont = True
        Me.grpReportDest.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpReportDest.AppearanceItemCaption.Options.UseFont = True
        Me.grpReportDest.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lblSendOutput, Me.LayoutControlItem1})
        Me.grpReportDest.Location = New System.Drawing.Point(0, 0)
        Me.grpReportDest.Name = "grpReportDest"
        Me.grpReportDest.Size = New System.Drawing.Size(251, 97)
        Me.grpReportDest.Text = "Output"
        '
        'lblSendOutput
        '
        Me.lblSendOutput.Control = Me.LESendOutput
        Me.lblSendOutput.Location = New System.Drawing.Point(0, 0)
        Me.lblSendOutput.Name = "lblSendOutput"
        Me.lblSendOutput.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblSendOutput.Size = New System.Drawing.Size(227, 26)
        Me.lblSendOutput.Text = "Sendto"
        Me.lblSendOutput.TextSize = New System.Drawing.Size(95, 16)
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.cTxtFileName
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 26)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(227, 28)
        Me.LayoutControlItem1.Text = "File Name"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(95, 16)
        '
        'grpDateSelection
        '
        Me.grpDateSelection.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDateSelection.AppearanceGroup.Options.UseFont = True
        Me.grpDateSelection.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDateSelection.AppearanceItemCaption.Options.UseFont = True
        Me.grpDateSelection.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem3, Me.LayoutControlItem4})
        Me.grpDateSelection.Location = New System.Drawing.Point(251, 0)
        Me.grpDateSelection.Name = "grpDateSelection"
        Me.grpDateSelection.Size = New System.Drawing.Size(251, 97)
        Me.grpDateSelection.Text = "Period"
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ddpTodate
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 26)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(227, 28)
        Me.LayoutControlItem3.Text = "To Date"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(95, 16)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ddpFromdate
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(227, 26)
        Me.LayoutControlItem4.Text = "From Date"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(95, 16)
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(690, 0)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(361, 15)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem7
        '
        Me.EmptySpaceItem7.AllowHotTrack = False
        Me.EmptySpaceItem7.Location = New System.Drawing.Point(690, 15)
        Me.EmptySpaceItem7.Name = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Size = New System.Drawing.Size(361, 33)
        Me.EmptySpaceItem7.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem8
        '
        Me.EmptySpaceItem8.AllowHotTrack = False
        Me.EmptySpaceItem8.Location = New System.Drawing.Point(1051, 0)
        Me.EmptySpaceItem8.Name = "EmptySpaceItem8"
        Me.EmptySpaceItem8.Size = New System.Drawing.Size(10, 97)
        Me.EmptySpaceItem8.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.PanelInward
        Me.LayoutControlItem8.Location = New System.Drawing.Point(502, 10)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(98, 48)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.Panelrdoption
        Me.LayoutControlItem9.Location = New System.Drawing.Point(600, 10)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(90, 48)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem9.TextVisible = False
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(502, 58)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(98, 15)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(502, 0)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(98, 10)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(600, 0)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(90, 10)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.AllowHotTrack = False
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(600, 58)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(90, 15)
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem9
        '
        Me.EmptySpaceItem9.AllowHotTrack = False
        Me.EmptySpaceItem9.Location = New System.Drawing.Point(690, 48)
        Me.EmptySpaceItem9.Name = "EmptySpaceItem9"
        Me.EmptySpaceItem9.Size = New System.Drawing.Size(361, 49)
        Me.EmptySpaceItem9.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControl2
        '
        Me.LayoutControl2.Controls.Add(Me.UsrRptComFilter1)
        Me.LayoutControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl2.Location = New System.Drawing.Point(0, 146)
        Me.LayoutControl2.Name = "LayoutControl2"
        Me.LayoutControl2.Root = Me.LayoutControlGroup1
        Me.LayoutControl2.Size = New System.Drawing.Size(1081, 392)
        Me.LayoutControl2.StyleController = Me.lblStyleController
        Me.LayoutControl2.TabIndex = 6
        Me.LayoutControl2.Text = "LayoutControl2"
        '
        'UsrRptComFilter1
        '
        Me.UsrRptComFilter1.Location = New System.Drawing.Point(12, 4)
        Me.UsrRptComFilter1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.UsrRptComFilter1.Name = "UsrRptComFilter1"
        Me.UsrRptComFilter1.pcFileOtherdata = Nothing
        Me.UsrRptComFilter1.pcRdtext = Nothing
        Me.UsrRptComFilter1.pcResultData = ""
        Me.UsrRptComFilter1.pcRptFromDate = ""
        Me.UsrRptComFilter1.pcRptOption = ""
        Me.UsrRptComFilter1.pcRptToDate = ""
        Me.UsrRptComFilter1.Size = New System.Drawing.Size(1065, 384)
        Me.UsrRptComFilter1.TabIndex = 4
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem7})
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(1081, 392)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.UsrRptComFilter1
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(1069, 388)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.chkPageSkip
        Me.LayoutControlItem2.Location = New System.Drawing.Point(502, 73)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(188, 24)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'frmComRpt_new
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1081, 538)
        Me.Controls.Add(Me.LayoutControl2)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmComRpt_new"
        Me.Text = "Standard Report"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.BarManagerRptAll, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imglist, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.Panelrdoption, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panelrdoption.ResumeLayout(False)
        CType(Me.rdoption.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblStyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelInward, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelInward.ResumeLayout(False)
        CType(Me.rdoptionInward.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkPageSkip.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpFromdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpFromdate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpTodate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpTodate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LESendOutput.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtFileName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpReportDest, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblSendOutput, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpDateSelection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl2.ResumeLayout(False)
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
