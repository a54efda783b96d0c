Partial Class frmFatcaDetailsExport
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim GridLevelNode1 As DevExpress.XtraGrid.GridLevelNode = New DevExpress.XtraGrid.GridLevelNode()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFatcaDetailsExport))
        Me.BarManagerFatcaExp = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl()
        Me.grpReportType = New DevExpress.XtraEditors.GroupControl()
        Me.leReportType = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.Stylelbl = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.grpEntityType = New DevExpress.XtraEditors.GroupControl()
        Me.leEntityType = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.lblfirm = New DevExpress.XtraEditors.LabelControl()
        Me.lefirm = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblcounter = New DevExpress.XtraEditors.LabelControl()
        Me.lblcount = New DevExpress.XtraEditors.LabelControl()
        Me.chkselectedclient = New DevExpress.XtraEditors.CheckEdit()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.dteditEndOpening = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.chkEditEntireDt = New DevExpress.XtraEditors.CheckEdit()
        Me.dteditStartOpening = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.grpCtrlExpCriteria = New DevExpress.XtraEditors.GroupControl()
        Me.chkfatcanewformat = New DevExpress.XtraEditors.CheckEdit()
        Me.chkFATCAxmlExport = New DevExpress.XtraEditors.CheckEdit()
        Me.chkpoagurdian = New DevExpress.XtraEditors.CheckEdit()
        Me.chkonlyunexpclient = New DevExpress.XtraEditors.CheckEdit()
        Me.chkmodifieddata = New DevExpress.XtraEditors.CheckEdit()
        Me.chkignoreinactiveclient = New DevExpress.XtraEditors.CheckEdit()
        Me.chkselectall = New DevExpress.XtraEditors.CheckEdit()
        Me.grvConFatcaExport = New DevExpress.XtraGrid.GridControl()
        Me.grvwFatcaExport = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grvConTempTable = New DevExpress.XtraGrid.GridControl()
        Me.grvwTempTable = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.chkFATCAUSExport = New DevExpress.XtraEditors.CheckEdit()
        Me.ChkFATCANonUSExport = New DevExpress.XtraEditors.CheckEdit()
        CType(Me.BarManagerFatcaExp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        CType(Me.grpReportType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpReportType.SuspendLayout()
        CType(Me.leReportType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Stylelbl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpEntityType, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpEntityType.SuspendLayout()
        CType(Me.leEntityType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.lefirm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkselectedclient.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.dteditEndOpening.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteditEndOpening.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkEditEntireDt.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteditStartOpening.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dteditStartOpening.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpCtrlExpCriteria, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpCtrlExpCriteria.SuspendLayout()
        CType(Me.chkfatcanewformat.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkFATCAxmlExport.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkpoagurdian.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkonlyunexpclient.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkmodifieddata.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkignoreinactiveclient.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkselectall.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvConFatcaExport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwFatcaExport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvConTempTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwTempTable, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.chkFATCAUSExport.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChkFATCANonUSExport.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BarManagerFatcaExp
        '
        Me.BarManagerFatcaExp.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BarManagerFatcaExp.DockControls.Add(Me.barDockControlTop)
        Me.BarManagerFatcaExp.DockControls.Add(Me.barDockControlBottom)
        Me.BarManagerFatcaExp.DockControls.Add(Me.barDockControlLeft)
        Me.BarManagerFatcaExp.DockControls.Add(Me.barDockControlRight)
        Me.BarManagerFatcaExp.Form = Me
        Me.BarManagerFatcaExp.HideBarsWhenMerging = False
        Me.BarManagerFatcaExp.Images = Me.ImageCollectionNew
        Me.BarManagerFatcaExp.MaxItemId = 1
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.Bar1.BarAppearance.Normal.Options.UseFont = True
        Me.Bar1.BarName = "Menu"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.Text = "Menu"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManagerFatcaExp
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(979, 20)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 590)
        Me.barDockControlBottom.Manager = Me.BarManagerFatcaExp
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(979, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 20)
        Me.barDockControlLeft.Manager = Me.BarManagerFatcaExp
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 570)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(979, 20)
        Me.barDockControlRight.Manager = Me.BarManagerFatcaExp
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 570)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.InsertGalleryImage("apply_16x16.png", "images/actions/apply_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/apply_16x16.png"), 0)
        Me.ImageCollectionNew.Images.SetKeyName(0, "apply_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("editdocument_32x32.png", "images/edit/editdocument_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/edit/editdocument_32x32.png"), 1)
        Me.ImageCollectionNew.Images.SetKeyName(1, "editdocument_32x32.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "navigation_remove_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(3, "filter_32x32.png")
        '
        'PanelControl3
        '
        Me.PanelControl3.AutoSize = True
        Me.PanelControl3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelControl3.Controls.Add(Me.PanelControl4)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl3.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(975, 556)
        Me.PanelControl3.TabIndex = 0
        '
        'PanelControl4
        '
        Me.PanelControl4.AutoSize = True
        Me.PanelControl4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelControl4.Controls.Add(Me.grpReportType)
        Me.PanelControl4.Controls.Add(Me.grpEntityType)
        Me.PanelControl4.Controls.Add(Me.GroupControl1)
        Me.PanelControl4.Controls.Add(Me.lblcounter)
        Me.PanelControl4.Controls.Add(Me.lblcount)
        Me.PanelControl4.Controls.Add(Me.chkselectedclient)
        Me.PanelControl4.Controls.Add(Me.GroupControl2)
        Me.PanelControl4.Controls.Add(Me.grpCtrlExpCriteria)
        Me.PanelControl4.Controls.Add(Me.chkselectall)
        Me.PanelControl4.Controls.Add(Me.grvConFatcaExport)
        Me.PanelControl4.Controls.Add(Me.grvConTempTable)
        Me.PanelControl4.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl4.Location = New System.Drawing.Point(2, 2)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(971, 552)
        Me.PanelControl4.TabIndex = 19
        '
        'grpReportType
        '
        Me.grpReportType.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpReportType.AppearanceCaption.Options.UseFont = True
        Me.grpReportType.Controls.Add(Me.leReportType)
        Me.grpReportType.Controls.Add(Me.LabelControl2)
        Me.grpReportType.Location = New System.Drawing.Point(547, 61)
        Me.grpReportType.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grpReportType.Name = "grpReportType"
        Me.grpReportType.Size = New System.Drawing.Size(296, 51)
        Me.grpReportType.TabIndex = 25
        Me.grpReportType.Text = "Report Type"
        Me.grpReportType.Visible = False
        '
        'leReportType
        '
        Me.leReportType.Enabled = False
        Me.leReportType.Location = New System.Drawing.Point(109, 23)
        Me.leReportType.MenuManager = Me.BarManagerFatcaExp
        Me.leReportType.Name = "leReportType"
        Me.leReportType.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leReportType.Properties.Appearance.Options.UseFont = True
        Me.leReportType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leReportType.Properties.NullText = ""
        Me.leReportType.Size = New System.Drawing.Size(182, 22)
        Me.leReportType.TabIndex = 16
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(10, 26)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(79, 16)
        Me.LabelControl2.StyleController = Me.Stylelbl
        Me.LabelControl2.TabIndex = 15
        Me.LabelControl2.Text = "Report Type"
        '
        'Stylelbl
        '
        Me.Stylelbl.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Stylelbl.Appearance.Options.UseFont = True
        Me.Stylelbl.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Stylelbl.AppearanceDisabled.Options.UseFont = True
        Me.Stylelbl.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Stylelbl.AppearanceDropDown.Options.UseFont = True
        Me.Stylelbl.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Stylelbl.AppearanceDropDownHeader.Options.UseFont = True
        Me.Stylelbl.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.Stylelbl.AppearanceFocused.Options.UseFont = True
        '
        'grpEntityType
        '
        Me.grpEntityType.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpEntityType.AppearanceCaption.Options.UseFont = True
        Me.grpEntityType.Controls.Add(Me.leEntityType)
        Me.grpEntityType.Controls.Add(Me.LabelControl1)
        Me.grpEntityType.Location = New System.Drawing.Point(547, 5)
        Me.grpEntityType.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grpEntityType.Name = "grpEntityType"
        Me.grpEntityType.Size = New System.Drawing.Size(296, 51)
        Me.grpEntityType.TabIndex = 24
        Me.grpEntityType.Text = "Entity Type"
        Me.grpEntityType.Visible = False
        '
        'leEntityType
        '
        Me.leEntityType.Enabled = False
        Me.leEntityType.Location = New System.Drawing.Point(109, 23)
        Me.leEntityType.MenuManager = Me.BarManagerFatcaExp
        Me.leEntityType.Name = "leEntityType"
        Me.leEntityType.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leEntityType.Properties.Appearance.Options.UseFont = True
        Me.leEntityType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leEntityType.Properties.NullText = ""
        Me.leEntityType.Size = New System.Drawing.Size(182, 22)
        Me.leEntityType.TabIndex = 16
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(10, 26)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(75, 16)
        Me.LabelControl1.StyleController = Me.Stylelbl
        Me.LabelControl1.TabIndex = 15
        Me.LabelControl1.Text = "Entity Type"
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.lblfirm)
        Me.GroupControl1.Controls.Add(Me.lefirm)
        Me.GroupControl1.Location = New System.Drawing.Point(6, 5)
        Me.GroupControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(296, 51)
        Me.GroupControl1.TabIndex = 23
        Me.GroupControl1.Text = "Firm"
        '
        'lblfirm
        '
        Me.lblfirm.Location = New System.Drawing.Point(10, 28)
        Me.lblfirm.Name = "lblfirm"
        Me.lblfirm.Size = New System.Drawing.Size(66, 16)
        Me.lblfirm.StyleController = Me.Stylelbl
        Me.lblfirm.TabIndex = 15
        Me.lblfirm.Text = "Firm Name"
        '
        'lefirm
        '
        Me.lefirm.Location = New System.Drawing.Point(83, 25)
        Me.lefirm.MenuManager = Me.BarManagerFatcaExp
        Me.lefirm.Name = "lefirm"
        Me.lefirm.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lefirm.Properties.Appearance.Options.UseFont = True
        Me.lefirm.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lefirm.Properties.NullText = ""
        Me.lefirm.Size = New System.Drawing.Size(208, 22)
        Me.lefirm.TabIndex = 14
        '
        'lblcounter
        '
        Me.lblcounter.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcounter.Appearance.Options.UseFont = True
        Me.lblcounter.Location = New System.Drawing.Point(749, 357)
        Me.lblcounter.Name = "lblcounter"
        Me.lblcounter.Size = New System.Drawing.Size(100, 16)
        Me.lblcounter.TabIndex = 22
        Me.lblcounter.Text = "Record Counter"
        '
        'lblcount
        '
        Me.lblcount.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcount.Appearance.Options.UseFont = True
        Me.lblcount.Location = New System.Drawing.Point(861, 357)
        Me.lblcount.Name = "lblcount"
        Me.lblcount.Size = New System.Drawing.Size(7, 16)
        Me.lblcount.TabIndex = 21
        Me.lblcount.Text = "0"
        '
        'chkselectedclient
        '
        Me.chkselectedclient.Location = New System.Drawing.Point(678, 199)
        Me.chkselectedclient.Name = "chkselectedclient"
        Me.chkselectedclient.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkselectedclient.Properties.Appearance.Options.UseFont = True
        Me.chkselectedclient.Properties.Caption = "Only Selected"
        Me.chkselectedclient.Size = New System.Drawing.Size(113, 20)
        Me.chkselectedclient.TabIndex = 20
        '
        'GroupControl2
        '
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.GroupControl2.Controls.Add(Me.dteditEndOpening)
        Me.GroupControl2.Controls.Add(Me.LabelControl4)
        Me.GroupControl2.Controls.Add(Me.chkEditEntireDt)
        Me.GroupControl2.Controls.Add(Me.dteditStartOpening)
        Me.GroupControl2.Controls.Add(Me.LabelControl5)
        Me.GroupControl2.Location = New System.Drawing.Point(6, 62)
        Me.GroupControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(296, 94)
        Me.GroupControl2.TabIndex = 19
        Me.GroupControl2.Text = "Date Opening"
        '
        'dteditEndOpening
        '
        Me.dteditEndOpening.AllowDrop = True
        Me.dteditEndOpening.EditValue = Nothing
        Me.dteditEndOpening.EnterMoveNextControl = True
        Me.dteditEndOpening.Location = New System.Drawing.Point(83, 47)
        Me.dteditEndOpening.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dteditEndOpening.Name = "dteditEndOpening"
        Me.dteditEndOpening.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.dteditEndOpening.Properties.Appearance.Options.UseFont = True
        Me.dteditEndOpening.Properties.AutoHeight = False
        Me.dteditEndOpening.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dteditEndOpening.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dteditEndOpening.Properties.DisplayFormat.FormatString = "MM/dd/yyyy"
        Me.dteditEndOpening.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dteditEndOpening.Properties.EditFormat.FormatString = "MM/dd/yyyy"
        Me.dteditEndOpening.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dteditEndOpening.Properties.Mask.EditMask = "MM/dd/yyyy"
        Me.dteditEndOpening.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dteditEndOpening.Size = New System.Drawing.Size(208, 22)
        Me.dteditEndOpening.TabIndex = 296
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(10, 50)
        Me.LabelControl4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(56, 16)
        Me.LabelControl4.StyleController = Me.Stylelbl
        Me.LabelControl4.TabIndex = 297
        Me.LabelControl4.Text = "End Date:"
        '
        'chkEditEntireDt
        '
        Me.chkEditEntireDt.Location = New System.Drawing.Point(10, 0)
        Me.chkEditEntireDt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkEditEntireDt.Name = "chkEditEntireDt"
        Me.chkEditEntireDt.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEditEntireDt.Properties.Appearance.Options.UseFont = True
        Me.chkEditEntireDt.Properties.Caption = ""
        Me.chkEditEntireDt.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkEditEntireDt.Size = New System.Drawing.Size(106, 20)
        Me.chkEditEntireDt.TabIndex = 0
        '
        'dteditStartOpening
        '
        Me.dteditStartOpening.AllowDrop = True
        Me.dteditStartOpening.EditValue = Nothing
        Me.dteditStartOpening.EnterMoveNextControl = True
        Me.dteditStartOpening.Location = New System.Drawing.Point(83, 23)
        Me.dteditStartOpening.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dteditStartOpening.Name = "dteditStartOpening"
        Me.dteditStartOpening.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.dteditStartOpening.Properties.Appearance.Options.UseFont = True
        Me.dteditStartOpening.Properties.AutoHeight = False
        Me.dteditStartOpening.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dteditStartOpening.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dteditStartOpening.Properties.DisplayFormat.FormatString = "MM/dd/yyyy"
        Me.dteditStartOpening.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dteditStartOpening.Properties.EditFormat.FormatString = "MM/dd/yyyy"
        Me.dteditStartOpening.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dteditStartOpening.Properties.Mask.EditMask = "MM/dd/yyyy"
        Me.dteditStartOpening.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dteditStartOpening.Size = New System.Drawing.Size(208, 22)
        Me.dteditStartOpening.TabIndex = 1
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(10, 26)
        Me.LabelControl5.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(63, 16)
        Me.LabelControl5.StyleController = Me.Stylelbl
        Me.LabelControl5.TabIndex = 294
        Me.LabelControl5.Text = "Start Date:"
        '
        'grpCtrlExpCriteria
        '
        Me.grpCtrlExpCriteria.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpCtrlExpCriteria.AppearanceCaption.Options.UseFont = True
        Me.grpCtrlExpCriteria.Controls.Add(Me.ChkFATCANonUSExport)
        Me.grpCtrlExpCriteria.Controls.Add(Me.chkFATCAUSExport)
        Me.grpCtrlExpCriteria.Controls.Add(Me.chkfatcanewformat)
        Me.grpCtrlExpCriteria.Controls.Add(Me.chkFATCAxmlExport)
        Me.grpCtrlExpCriteria.Controls.Add(Me.chkpoagurdian)
        Me.grpCtrlExpCriteria.Controls.Add(Me.chkonlyunexpclient)
        Me.grpCtrlExpCriteria.Controls.Add(Me.chkmodifieddata)
        Me.grpCtrlExpCriteria.Controls.Add(Me.chkignoreinactiveclient)
        Me.grpCtrlExpCriteria.Location = New System.Drawing.Point(308, 4)
        Me.grpCtrlExpCriteria.Margin = New System.Windows.Forms.Padding(3, 1, 3, 0)
        Me.grpCtrlExpCriteria.Name = "grpCtrlExpCriteria"
        Me.grpCtrlExpCriteria.Size = New System.Drawing.Size(232, 190)
        Me.grpCtrlExpCriteria.TabIndex = 19
        Me.grpCtrlExpCriteria.Text = "Export Criteria"
        '
        'chkfatcanewformat
        '
        Me.chkfatcanewformat.Location = New System.Drawing.Point(16, 108)
        Me.chkfatcanewformat.Name = "chkfatcanewformat"
        Me.chkfatcanewformat.Properties.Caption = "Include FATCA New Format"
        Me.chkfatcanewformat.Size = New System.Drawing.Size(168, 20)
        Me.chkfatcanewformat.StyleController = Me.Stylelbl
        Me.chkfatcanewformat.TabIndex = 21
        '
        'chkFATCAxmlExport
        '
        Me.chkFATCAxmlExport.Location = New System.Drawing.Point(16, 128)
        Me.chkFATCAxmlExport.Name = "chkFATCAxmlExport"
        Me.chkFATCAxmlExport.Properties.Caption = "FATCA XML SSIS"
        Me.chkFATCAxmlExport.Size = New System.Drawing.Size(168, 20)
        Me.chkFATCAxmlExport.StyleController = Me.Stylelbl
        Me.chkFATCAxmlExport.TabIndex = 20
        '
        'chkpoagurdian
        '
        Me.chkpoagurdian.Location = New System.Drawing.Point(15, 23)
        Me.chkpoagurdian.Name = "chkpoagurdian"
        Me.chkpoagurdian.Properties.Caption = "Attorney in Fact / Guardian" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Legal Representative"
        Me.chkpoagurdian.Size = New System.Drawing.Size(177, 20)
        Me.chkpoagurdian.StyleController = Me.Stylelbl
        Me.chkpoagurdian.TabIndex = 19
        '
        'chkonlyunexpclient
        '
        Me.chkonlyunexpclient.Location = New System.Drawing.Point(16, 65)
        Me.chkonlyunexpclient.Name = "chkonlyunexpclient"
        Me.chkonlyunexpclient.Properties.Caption = "Only Unexported Client"
        Me.chkonlyunexpclient.Size = New System.Drawing.Size(190, 20)
        Me.chkonlyunexpclient.StyleController = Me.Stylelbl
        Me.chkonlyunexpclient.TabIndex = 17
        '
        'chkmodifieddata
        '
        Me.chkmodifieddata.Location = New System.Drawing.Point(16, 86)
        Me.chkmodifieddata.Name = "chkmodifieddata"
        Me.chkmodifieddata.Properties.Caption = "Includes Modified Client"
        Me.chkmodifieddata.Size = New System.Drawing.Size(168, 20)
        Me.chkmodifieddata.StyleController = Me.Stylelbl
        Me.chkmodifieddata.TabIndex = 18
        '
        'chkignoreinactiveclient
        '
        Me.chkignoreinactiveclient.Location = New System.Drawing.Point(16, 44)
        Me.chkignoreinactiveclient.Name = "chkignoreinactiveclient"
        Me.chkignoreinactiveclient.Properties.Caption = "Ignore Inactive Clients"
        Me.chkignoreinactiveclient.Size = New System.Drawing.Size(177, 20)
        Me.chkignoreinactiveclient.StyleController = Me.Stylelbl
        Me.chkignoreinactiveclient.TabIndex = 16
        '
        'chkselectall
        '
        Me.chkselectall.Location = New System.Drawing.Point(835, 198)
        Me.chkselectall.Name = "chkselectall"
        Me.chkselectall.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkselectall.Properties.Appearance.Options.UseFont = True
        Me.chkselectall.Properties.Caption = "Select All"
        Me.chkselectall.Size = New System.Drawing.Size(83, 20)
        Me.chkselectall.TabIndex = 12
        '
        'grvConFatcaExport
        '
        Me.grvConFatcaExport.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grvConFatcaExport.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GridLevelNode1.RelationName = "Level1"
        Me.grvConFatcaExport.LevelTree.Nodes.AddRange(New DevExpress.XtraGrid.GridLevelNode() {GridLevelNode1})
        Me.grvConFatcaExport.Location = New System.Drawing.Point(8, 196)
        Me.grvConFatcaExport.MainView = Me.grvwFatcaExport
        Me.grvConFatcaExport.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grvConFatcaExport.Name = "grvConFatcaExport"
        Me.grvConFatcaExport.Size = New System.Drawing.Size(958, 178)
        Me.grvConFatcaExport.TabIndex = 18
        Me.grvConFatcaExport.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwFatcaExport, Me.GridView2})
        '
        'grvwFatcaExport
        '
        Me.grvwFatcaExport.ActiveFilterEnabled = False
        Me.grvwFatcaExport.GridControl = Me.grvConFatcaExport
        Me.grvwFatcaExport.Name = "grvwFatcaExport"
        Me.grvwFatcaExport.OptionsView.AutoCalcPreviewLineCount = True
        Me.grvwFatcaExport.OptionsView.ShowAutoFilterRow = True
        Me.grvwFatcaExport.OptionsView.ShowFooter = True
        Me.grvwFatcaExport.OptionsView.ShowGroupPanel = False
        Me.grvwFatcaExport.OptionsView.ShowPreviewRowLines = DevExpress.Utils.DefaultBoolean.[False]
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.grvConFatcaExport
        Me.GridView2.Name = "GridView2"
        '
        'grvConTempTable
        '
        Me.grvConTempTable.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grvConTempTable.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grvConTempTable.Location = New System.Drawing.Point(8, 378)
        Me.grvConTempTable.MainView = Me.grvwTempTable
        Me.grvConTempTable.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grvConTempTable.Name = "grvConTempTable"
        Me.grvConTempTable.Size = New System.Drawing.Size(958, 168)
        Me.grvConTempTable.TabIndex = 18
        Me.grvConTempTable.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwTempTable, Me.GridView3, Me.GridView1})
        '
        'grvwTempTable
        '
        Me.grvwTempTable.GridControl = Me.grvConTempTable
        Me.grvwTempTable.Name = "grvwTempTable"
        Me.grvwTempTable.OptionsView.ShowAutoFilterRow = True
        Me.grvwTempTable.OptionsView.ShowGroupPanel = False
        '
        'GridView3
        '
        Me.GridView3.GridControl = Me.grvConTempTable
        Me.GridView3.Name = "GridView3"
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.grvConTempTable
        Me.GridView1.Name = "GridView1"
        '
        'PanelControl1
        '
        Me.PanelControl1.AutoSize = True
        Me.PanelControl1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.PanelControl1.Controls.Add(Me.PanelControl3)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 20)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(979, 570)
        Me.PanelControl1.TabIndex = 16
        '
        'chkFATCAUSExport
        '
        Me.chkFATCAUSExport.Location = New System.Drawing.Point(16, 148)
        Me.chkFATCAUSExport.Name = "chkFATCAUSExport"
        Me.chkFATCAUSExport.Properties.Caption = "FATCA US Export"
        Me.chkFATCAUSExport.Size = New System.Drawing.Size(168, 20)
        Me.chkFATCAUSExport.StyleController = Me.Stylelbl
        Me.chkFATCAUSExport.TabIndex = 22
        '
        'ChkFATCANonUSExport
        '
        Me.ChkFATCANonUSExport.Location = New System.Drawing.Point(16, 169)
        Me.ChkFATCANonUSExport.Name = "ChkFATCANonUSExport"
        Me.ChkFATCANonUSExport.Properties.Caption = "FATCA Export (Non-US Clients)"
        Me.ChkFATCANonUSExport.Size = New System.Drawing.Size(168, 20)
        Me.ChkFATCANonUSExport.StyleController = Me.Stylelbl
        Me.ChkFATCANonUSExport.TabIndex = 23
        '
        'frmFatcaDetailsExport
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(979, 590)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IconOptions.Icon = CType(resources.GetObject("frmFatcaDetailsExport.IconOptions.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmFatcaDetailsExport"
        Me.Text = "Export Data"
        CType(Me.BarManagerFatcaExp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        Me.PanelControl3.PerformLayout()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        Me.PanelControl4.PerformLayout()
        CType(Me.grpReportType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpReportType.ResumeLayout(False)
        Me.grpReportType.PerformLayout()
        CType(Me.leReportType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Stylelbl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpEntityType, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpEntityType.ResumeLayout(False)
        Me.grpEntityType.PerformLayout()
        CType(Me.leEntityType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.lefirm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkselectedclient.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.dteditEndOpening.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteditEndOpening.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkEditEntireDt.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteditStartOpening.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dteditStartOpening.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpCtrlExpCriteria, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpCtrlExpCriteria.ResumeLayout(False)
        CType(Me.chkfatcanewformat.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkFATCAxmlExport.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkpoagurdian.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkonlyunexpclient.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkmodifieddata.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkignoreinactiveclient.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkselectall.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvConFatcaExport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwFatcaExport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvConTempTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwTempTable, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        Me.PanelControl1.PerformLayout()
        CType(Me.chkFATCAUSExport.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChkFATCANonUSExport.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents BarManagerFatcaExp As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents PanelControl1 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl3 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents PanelControl4 As DevExpress.XtraEditors.PanelControl
    Friend WithEvents grpCtrlExpCriteria As DevExpress.XtraEditors.GroupControl
    Friend WithEvents GroupControl2 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents dteditEndOpening As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkEditEntireDt As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents dteditStartOpening As DevExpress.XtraEditors.DateEdit
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents chkonlyunexpclient As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkselectall As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkmodifieddata As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkignoreinactiveclient As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblfirm As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lefirm As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents grvConFatcaExport As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwFatcaExport As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView2 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grvConTempTable As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwTempTable As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents chkpoagurdian As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkselectedclient As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents lblcount As DevExpress.XtraEditors.LabelControl
    Friend WithEvents lblcounter As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grpEntityType As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents GroupControl1 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents grpReportType As DevExpress.XtraEditors.GroupControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents leReportType As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leEntityType As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents chkFATCAxmlExport As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents Stylelbl As DevExpress.XtraEditors.StyleController
    Friend WithEvents chkfatcanewformat As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents chkFATCAUSExport As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ChkFATCANonUSExport As DevExpress.XtraEditors.CheckEdit
End Class
