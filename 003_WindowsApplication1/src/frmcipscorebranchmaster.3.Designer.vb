<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmcipscorebranchmaster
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmcipscorebranchmaster))
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.imgCIPscorebranchMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.BarStaticItem1 = New DevExpress.XtraBars.BarStaticItem()
        Me.stbarstatus = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem2 = New DevExpress.XtraBars.BarStaticItem()
        Me.barStaticItemfrmInwardDate = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem3 = New DevExpress.XtraBars.BarStaticItem()
        Me.stbarMaker = New DevExpress.XtraBars.BarStaticItem()
        Me.GrpTop = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.chkscoreblank = New DevExpress.XtraEditors.CheckEdit()
        Me.stccCheckController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.chkscore6 = New DevExpress.XtraEditors.CheckEdit()
        Me.chkscore5 = New DevExpress.XtraEditors.CheckEdit()
        Me.chkscore4 = New DevExpress.XtraEditors.CheckEdit()
        Me.chkscore3 = New DevExpress.XtraEditors.CheckEdit()
        Me.chkscore2 = New DevExpress.XtraEditors.CheckEdit()
        Me.chkscore1 = New DevExpress.XtraEditors.CheckEdit()
        Me.chkscore0 = New DevExpress.XtraEditors.CheckEdit()
        Me.leage = New DevExpress.XtraEditors.LookUpEdit()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.lebranchtype = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblbranch = New DevExpress.XtraEditors.LabelControl()
        Me.lblage = New DevExpress.XtraEditors.LabelControl()
        Me.GrConMain = New DevExpress.XtraGrid.GridControl()
        Me.GrVwMain = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CAGECRITERIA = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CBRANCHCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CSCOREBLANK = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CSCORE0 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CSCORE1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CSCORE2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CSCORE3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CSCORE4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CSCORE5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CSCORE6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.leDestBranchType = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.CDESTBRANCHCODE = New DevExpress.XtraGrid.Columns.GridColumn()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgCIPscorebranchMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrpTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpTop.SuspendLayout()
        CType(Me.chkscoreblank.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccCheckController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkscore6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkscore5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkscore4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkscore3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkscore2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkscore1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkscore0.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leage.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lebranchtype.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrConMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrVwMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leDestBranchType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'brMainMenu
        '
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar2})
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Images = Me.imgCIPscorebranchMaster
        Me.brMainMenu.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarStaticItem1, Me.stbarstatus, Me.BarStaticItem2, Me.barStaticItemfrmInwardDate, Me.BarStaticItem3, Me.stbarMaker})
        Me.brMainMenu.MaxItemId = 8
        '
        'Bar2
        '
        Me.Bar2.BarAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar2.BarAppearance.Normal.Options.UseFont = True
        Me.Bar2.BarName = "Custom 3"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DisableClose = True
        Me.Bar2.OptionsBar.DisableCustomization = True
        Me.Bar2.OptionsBar.DrawDragBorder = False
        Me.Bar2.OptionsBar.MultiLine = True
        Me.Bar2.OptionsBar.RotateWhenVertical = False
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.Text = "Custom 3"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlTop.Size = New System.Drawing.Size(910, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 433)
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(910, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 404)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(910, 29)
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 404)
        '
        'imgCIPscorebranchMaster
        '
        Me.imgCIPscorebranchMaster.ImageStream = CType(resources.GetObject("imgCIPscorebranchMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgCIPscorebranchMaster.Images.SetKeyName(0, "ADD.png")
        Me.imgCIPscorebranchMaster.Images.SetKeyName(1, "EDIT.png")
        Me.imgCIPscorebranchMaster.Images.SetKeyName(2, "DELETE.png")
        Me.imgCIPscorebranchMaster.Images.SetKeyName(3, "LD_SAVE.png")
        Me.imgCIPscorebranchMaster.Images.SetKeyName(4, "LD_EXCEL.png")
        Me.imgCIPscorebranchMaster.Images.SetKeyName(5, "LD_Browse.png")
        Me.imgCIPscorebranchMaster.Images.SetKeyName(6, "NEW EXIT 24-1.png")
        '
        'BarStaticItem1
        '
        Me.BarStaticItem1.Caption = "Status"
        Me.BarStaticItem1.Id = 0
        Me.BarStaticItem1.Name = "BarStaticItem1"
        Me.BarStaticItem1.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'stbarstatus
        '
        Me.stbarstatus.Id = 1
        Me.stbarstatus.Name = "stbarstatus"
        Me.stbarstatus.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarStaticItem2
        '
        Me.BarStaticItem2.Caption = "Inward Date"
        Me.BarStaticItem2.Id = 2
        Me.BarStaticItem2.Name = "BarStaticItem2"
        Me.BarStaticItem2.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'barStaticItemfrmInwardDate
        '
        Me.barStaticItemfrmInwardDate.Id = 3
        Me.barStaticItemfrmInwardDate.Name = "barStaticItemfrmInwardDate"
        Me.barStaticItemfrmInwardDate.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'BarStaticItem3
        '
        Me.BarStaticItem3.Caption = "Maker"
        Me.BarStaticItem3.Id = 4
        Me.BarStaticItem3.Name = "BarStaticItem3"
        Me.BarStaticItem3.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'stbarMaker
        '
        Me.stbarMaker.Id = 5
        Me.stbarMaker.Name = "stbarMaker"
        Me.stbarMaker.TextAlignment = System.Drawing.StringAlignment.Near
        '
        'GrpTop
        '
        Me.GrpTop.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpTop.AppearanceCaption.Options.UseFont = True
        Me.GrpTop.Controls.Add(Me.leDestBranchType)
        Me.GrpTop.Controls.Add(Me.LabelControl10)
        Me.GrpTop.Controls.Add(Me.LabelControl9)
        Me.GrpTop.Controls.Add(Me.LabelControl8)
        Me.GrpTop.Controls.Add(Me.LabelControl7)
        Me.GrpTop.Controls.Add(Me.LabelControl6)
        Me.GrpTop.Controls.Add(Me.LabelControl5)
        Me.GrpTop.Controls.Add(Me.LabelControl4)
        Me.GrpTop.Controls.Add(Me.LabelControl3)
        Me.GrpTop.Controls.Add(Me.LabelControl2)
        Me.GrpTop.Controls.Add(Me.LabelControl1)
        Me.GrpTop.Controls.Add(Me.chkscoreblank)
        Me.GrpTop.Controls.Add(Me.chkscore6)
        Me.GrpTop.Controls.Add(Me.chkscore5)
        Me.GrpTop.Controls.Add(Me.chkscore4)
        Me.GrpTop.Controls.Add(Me.chkscore3)
        Me.GrpTop.Controls.Add(Me.chkscore2)
        Me.GrpTop.Controls.Add(Me.chkscore1)
        Me.GrpTop.Controls.Add(Me.chkscore0)
        Me.GrpTop.Controls.Add(Me.leage)
        Me.GrpTop.Controls.Add(Me.lebranchtype)
        Me.GrpTop.Controls.Add(Me.lblbranch)
        Me.GrpTop.Controls.Add(Me.lblage)
        Me.GrpTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.GrpTop.Location = New System.Drawing.Point(0, 29)
        Me.GrpTop.Name = "GrpTop"
        Me.GrpTop.Size = New System.Drawing.Size(910, 101)
        Me.GrpTop.TabIndex = 5
        Me.GrpTop.Text = "CIP Score Branch Details"
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Location = New System.Drawing.Point(35, 68)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(60, 14)
        Me.LabelControl9.TabIndex = 23
        Me.LabelControl9.Text = "Score Blank"
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Location = New System.Drawing.Point(619, 67)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(37, 14)
        Me.LabelControl8.TabIndex = 22
        Me.LabelControl8.Text = "Score 5"
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Location = New System.Drawing.Point(708, 66)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(37, 14)
        Me.LabelControl7.TabIndex = 21
        Me.LabelControl7.Text = "Score 6"
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(618, 66)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(0, 13)
        Me.LabelControl6.TabIndex = 20
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Location = New System.Drawing.Point(527, 67)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(37, 14)
        Me.LabelControl5.TabIndex = 19
        Me.LabelControl5.Text = "Score 4"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Location = New System.Drawing.Point(434, 67)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(37, 14)
        Me.LabelControl4.TabIndex = 18
        Me.LabelControl4.Text = "Score 3"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Location = New System.Drawing.Point(335, 68)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(37, 14)
        Me.LabelControl3.TabIndex = 17
        Me.LabelControl3.Text = "Score 2"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Location = New System.Drawing.Point(235, 68)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(37, 14)
        Me.LabelControl2.TabIndex = 16
        Me.LabelControl2.Text = "Score 1"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Location = New System.Drawing.Point(149, 69)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(37, 14)
        Me.LabelControl1.TabIndex = 15
        Me.LabelControl1.Text = "Score 0"
        '
        'chkscoreblank
        '
        Me.chkscoreblank.Location = New System.Drawing.Point(9, 65)
        Me.chkscoreblank.MenuManager = Me.brMainMenu
        Me.chkscoreblank.Name = "chkscoreblank"
        Me.chkscoreblank.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkscoreblank.Properties.Appearance.Options.UseFont = True
        Me.chkscoreblank.Properties.Caption = ""
        Me.chkscoreblank.Size = New System.Drawing.Size(22, 19)
        Me.chkscoreblank.StyleController = Me.stccCheckController
        Me.chkscoreblank.TabIndex = 14
        '
        'stccCheckController
        '
        Me.stccCheckController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccCheckController.Appearance.Options.UseFont = True
        Me.stccCheckController.Appearance.Options.UseForeColor = True
        Me.stccCheckController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccCheckController.AppearanceDisabled.Options.UseFont = True
        Me.stccCheckController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccCheckController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.stccCheckController.AppearanceDropDown.Options.UseFont = True
        Me.stccCheckController.AppearanceDropDown.Options.UseForeColor = True
        Me.stccCheckController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.stccCheckController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccCheckController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stccCheckController.AppearanceFocused.BackColor = System.Drawing.Color.Blue
        Me.stccCheckController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.AppearanceFocused.ForeColor = System.Drawing.Color.Blue
        Me.stccCheckController.AppearanceFocused.Options.UseBackColor = True
        Me.stccCheckController.AppearanceFocused.Options.UseFont = True
        Me.stccCheckController.AppearanceFocused.Options.UseForeColor = True
        Me.stccCheckController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccCheckController.AppearanceReadOnly.Options.UseFont = True
        Me.stccCheckController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'chkscore6
        '
        Me.chkscore6.Location = New System.Drawing.Point(681, 63)
        Me.chkscore6.MenuManager = Me.brMainMenu
        Me.chkscore6.Name = "chkscore6"
        Me.chkscore6.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkscore6.Properties.Appearance.Options.UseFont = True
        Me.chkscore6.Properties.Caption = ""
        Me.chkscore6.Size = New System.Drawing.Size(21, 19)
        Me.chkscore6.StyleController = Me.stccCheckController
        Me.chkscore6.TabIndex = 13
        '
        'chkscore5
        '
        Me.chkscore5.Location = New System.Drawing.Point(591, 64)
        Me.chkscore5.MenuManager = Me.brMainMenu
        Me.chkscore5.Name = "chkscore5"
        Me.chkscore5.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkscore5.Properties.Appearance.Options.UseFont = True
        Me.chkscore5.Properties.Caption = ""
        Me.chkscore5.Size = New System.Drawing.Size(21, 19)
        Me.chkscore5.StyleController = Me.stccCheckController
        Me.chkscore5.TabIndex = 12
        '
        'chkscore4
        '
        Me.chkscore4.Location = New System.Drawing.Point(501, 64)
        Me.chkscore4.MenuManager = Me.brMainMenu
        Me.chkscore4.Name = "chkscore4"
        Me.chkscore4.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkscore4.Properties.Appearance.Options.UseFont = True
        Me.chkscore4.Properties.Caption = ""
        Me.chkscore4.Size = New System.Drawing.Size(20, 19)
        Me.chkscore4.StyleController = Me.stccCheckController
        Me.chkscore4.TabIndex = 11
        '
        'chkscore3
        '
        Me.chkscore3.Location = New System.Drawing.Point(408, 64)
        Me.chkscore3.MenuManager = Me.brMainMenu
        Me.chkscore3.Name = "chkscore3"
        Me.chkscore3.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkscore3.Properties.Appearance.Options.UseFont = True
        Me.chkscore3.Properties.Caption = ""
        Me.chkscore3.Size = New System.Drawing.Size(20, 19)
        Me.chkscore3.StyleController = Me.stccCheckController
        Me.chkscore3.TabIndex = 10
        '
        'chkscore2
        '
        Me.chkscore2.Location = New System.Drawing.Point(309, 65)
        Me.chkscore2.MenuManager = Me.brMainMenu
        Me.chkscore2.Name = "chkscore2"
        Me.chkscore2.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkscore2.Properties.Appearance.Options.UseFont = True
        Me.chkscore2.Properties.Caption = ""
        Me.chkscore2.Size = New System.Drawing.Size(20, 19)
        Me.chkscore2.StyleController = Me.stccCheckController
        Me.chkscore2.TabIndex = 9
        '
        'chkscore1
        '
        Me.chkscore1.Location = New System.Drawing.Point(208, 65)
        Me.chkscore1.MenuManager = Me.brMainMenu
        Me.chkscore1.Name = "chkscore1"
        Me.chkscore1.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkscore1.Properties.Appearance.Options.UseFont = True
        Me.chkscore1.Properties.Caption = ""
        Me.chkscore1.Size = New System.Drawing.Size(21, 19)
        Me.chkscore1.StyleController = Me.stccCheckController
        Me.chkscore1.TabIndex = 8
        '
        'chkscore0
        '
        Me.chkscore0.Location = New System.Drawing.Point(123, 65)
        Me.chkscore0.MenuManager = Me.brMainMenu
        Me.chkscore0.Name = "chkscore0"
        Me.chkscore0.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkscore0.Properties.Appearance.Options.UseFont = True
        Me.chkscore0.Properties.Caption = ""
        Me.chkscore0.Size = New System.Drawing.Size(19, 19)
        Me.chkscore0.StyleController = Me.stccCheckController
        Me.chkscore0.TabIndex = 7
        '
        'leage
        '
        Me.leage.Location = New System.Drawing.Point(84, 34)
        Me.leage.MenuManager = Me.brMainMenu
        Me.leage.Name = "leage"
        Me.leage.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leage.Properties.NullText = ""
        Me.leage.Size = New System.Drawing.Size(121, 20)
        Me.leage.StyleController = Me.stccTextController
        Me.leage.TabIndex = 6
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
        'lebranchtype
        '
        Me.lebranchtype.Location = New System.Drawing.Point(319, 34)
        Me.lebranchtype.MenuManager = Me.brMainMenu
        Me.lebranchtype.Name = "lebranchtype"
        Me.lebranchtype.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lebranchtype.Properties.NullText = ""
        Me.lebranchtype.Size = New System.Drawing.Size(149, 20)
        Me.lebranchtype.StyleController = Me.stccTextController
        Me.lebranchtype.TabIndex = 4
        '
        'lblbranch
        '
        Me.lblbranch.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblbranch.Location = New System.Drawing.Point(248, 36)
        Me.lblbranch.Name = "lblbranch"
        Me.lblbranch.Size = New System.Drawing.Size(63, 14)
        Me.lblbranch.TabIndex = 2
        Me.lblbranch.Text = "Branch Type"
        '
        'lblage
        '
        Me.lblage.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblage.Location = New System.Drawing.Point(16, 36)
        Me.lblage.Name = "lblage"
        Me.lblage.Size = New System.Drawing.Size(59, 14)
        Me.lblage.TabIndex = 1
        Me.lblage.Text = "Age Criteria"
        '
        'GrConMain
        '
        Me.GrConMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GrConMain.Location = New System.Drawing.Point(0, 130)
        Me.GrConMain.MainView = Me.GrVwMain
        Me.GrConMain.MenuManager = Me.brMainMenu
        Me.GrConMain.Name = "GrConMain"
        Me.GrConMain.Size = New System.Drawing.Size(910, 303)
        Me.GrConMain.TabIndex = 6
        Me.GrConMain.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GrVwMain})
        '
        'GrVwMain
        '
        Me.GrVwMain.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CAGECRITERIA, Me.CBRANCHCODE, Me.CSCOREBLANK, Me.CSCORE0, Me.CSCORE1, Me.CSCORE2, Me.CSCORE3, Me.CSCORE4, Me.CSCORE5, Me.CSCORE6, Me.CDESTBRANCHCODE})
        Me.GrVwMain.GridControl = Me.GrConMain
        Me.GrVwMain.Name = "GrVwMain"
        Me.GrVwMain.OptionsView.RowAutoHeight = True
        Me.GrVwMain.OptionsView.ShowAutoFilterRow = True
        Me.GrVwMain.OptionsView.ShowGroupPanel = False
        '
        'CAGECRITERIA
        '
        Me.CAGECRITERIA.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CAGECRITERIA.AppearanceCell.Options.UseFont = True
        Me.CAGECRITERIA.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CAGECRITERIA.AppearanceHeader.Options.UseFont = True
        Me.CAGECRITERIA.Caption = "Age Criteria"
        Me.CAGECRITERIA.FieldName = "CAGECRITERIA"
        Me.CAGECRITERIA.Name = "CAGECRITERIA"
        Me.CAGECRITERIA.Visible = True
        Me.CAGECRITERIA.VisibleIndex = 0
        '
        'CBRANCHCODE
        '
        Me.CBRANCHCODE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CBRANCHCODE.AppearanceCell.Options.UseFont = True
        Me.CBRANCHCODE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CBRANCHCODE.AppearanceHeader.Options.UseFont = True
        Me.CBRANCHCODE.Caption = "Branch Code"
        Me.CBRANCHCODE.FieldName = "CBRANCHCODE"
        Me.CBRANCHCODE.Name = "CBRANCHCODE"
        Me.CBRANCHCODE.Visible = True
        Me.CBRANCHCODE.VisibleIndex = 1
        '
        'CSCOREBLANK
        '
        Me.CSCOREBLANK.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CSCOREBLANK.AppearanceCell.Options.UseFont = True
        Me.CSCOREBLANK.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CSCOREBLANK.AppearanceHeader.Options.UseFont = True
        Me.CSCOREBLANK.Caption = "Score Blank"
        Me.CSCOREBLANK.FieldName = "CSCOREBLANK"
        Me.CSCOREBLANK.Name = "CSCOREBLANK"
        Me.CSCOREBLANK.Visible = True
        Me.CSCOREBLANK.VisibleIndex = 3
        '
        'CSCORE0
        '
        Me.CSCORE0.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CSCORE0.AppearanceCell.Options.UseFont = True
        Me.CSCORE0.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CSCORE0.AppearanceHeader.Options.UseFont = True
        Me.CSCORE0.Caption = "Score 0"
        Me.CSCORE0.FieldName = "CSCORE0"
        Me.CSCORE0.Name = "CSCORE0"
        Me.CSCORE0.Visible = True
        Me.CSCORE0.VisibleIndex = 4
        '
        'CSCORE1
        '
        Me.CSCORE1.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CSCORE1.AppearanceCell.Options.UseFont = True
        Me.CSCORE1.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CSCORE1.AppearanceHeader.Options.UseFont = True
        Me.CSCORE1.Caption = "Score 1"
        Me.CSCORE1.FieldName = "CSCORE1"
        Me.CSCORE1.Name = "CSCORE1"
        Me.CSCORE1.Visible = True
        Me.CSCORE1.VisibleIndex = 5
        '
        'CSCORE2
        '
        Me.CSCORE2.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CSCORE2.AppearanceCell.Options.UseFont = True
        Me.CSCORE2.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CSCORE2.AppearanceHeader.Options.UseFont = True
        Me.CSCORE2.Caption = "Score 2"
        Me.CSCORE2.FieldName = "CSCORE2"
        Me.CSCORE2.Name = "CSCORE2"
        Me.CSCORE2.Visible = True
        Me.CSCORE2.VisibleIndex = 6
        '
        'CSCORE3
        '
        Me.CSCORE3.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CSCORE3.AppearanceCell.Options.UseFont = True
        Me.CSCORE3.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CSCORE3.AppearanceHeader.Options.UseFont = True
        Me.CSCORE3.Caption = "Score 3"
        Me.CSCORE3.FieldName = "CSCORE3"
        Me.CSCORE3.Name = "CSCORE3"
        Me.CSCORE3.Visible = True
        Me.CSCORE3.VisibleIndex = 7
        '
        'CSCORE4
        '
        Me.CSCORE4.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CSCORE4.AppearanceCell.Options.UseFont = True
        Me.CSCORE4.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CSCORE4.AppearanceHeader.Options.UseFont = True
        Me.CSCORE4.Caption = "Score 4"
        Me.CSCORE4.FieldName = "CSCORE4"
        Me.CSCORE4.Name = "CSCORE4"
        Me.CSCORE4.Visible = True
        Me.CSCORE4.VisibleIndex = 8
        '
        'CSCORE5
        '
        Me.CSCORE5.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CSCORE5.AppearanceCell.Options.UseFont = True
        Me.CSCORE5.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CSCORE5.AppearanceHeader.Options.UseFont = True
        Me.CSCORE5.Caption = "Score 5"
        Me.CSCORE5.FieldName = "CSCORE5"
        Me.CSCORE5.Name = "CSCORE5"
        Me.CSCORE5.Visible = True
        Me.CSCORE5.VisibleIndex = 9
        '
        'CSCORE6
        '
        Me.CSCORE6.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CSCORE6.AppearanceCell.Options.UseFont = True
        Me.CSCORE6.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CSCORE6.AppearanceHeader.Options.UseFont = True
        Me.CSCORE6.Caption = "Score 6"
        Me.CSCORE6.FieldName = "CSCORE6"
        Me.CSCORE6.Name = "CSCORE6"
        Me.CSCORE6.Visible = True
        Me.CSCORE6.VisibleIndex = 10
        '
        'DNFillDisplay
        '
        Me.DNFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.DNFillDisplay.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DNFillDisplay.Appearance.Options.UseBackColor = True
        Me.DNFillDisplay.Appearance.Options.UseFont = True
        Me.DNFillDisplay.Buttons.Append.Visible = False
        Me.DNFillDisplay.Buttons.CancelEdit.Visible = False
        Me.DNFillDisplay.Buttons.EndEdit.Visible = False
        Me.DNFillDisplay.Buttons.NextPage.Visible = False
        Me.DNFillDisplay.Buttons.PrevPage.Visible = False
        Me.DNFillDisplay.Buttons.Remove.Visible = False
        Me.DNFillDisplay.Location = New System.Drawing.Point(727, 0)
        Me.DNFillDisplay.Margin = New System.Windows.Forms.Padding(2)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(180, 27)
        Me.DNFillDisplay.TabIndex = 232
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.End
        Me.DNFillDisplay.TextStringFormat = "{0}/{1}"
        '
        'leDestBranchType
        '
        Me.leDestBranchType.Location = New System.Drawing.Point(622, 34)
        Me.leDestBranchType.MenuManager = Me.brMainMenu
        Me.leDestBranchType.Name = "leDestBranchType"
        Me.leDestBranchType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leDestBranchType.Properties.NullText = ""
        Me.leDestBranchType.Size = New System.Drawing.Size(149, 20)
        Me.leDestBranchType.StyleController = Me.stccTextController
        Me.leDestBranchType.TabIndex = 25
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Location = New System.Drawing.Point(486, 37)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(125, 14)
        Me.LabelControl10.TabIndex = 24
        Me.LabelControl10.Text = "Destination Branch Type"
        '
        'CDESTBRANCHCODE
        '
        Me.CDESTBRANCHCODE.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CDESTBRANCHCODE.AppearanceCell.Options.UseFont = True
        Me.CDESTBRANCHCODE.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CDESTBRANCHCODE.AppearanceHeader.Options.UseFont = True
        Me.CDESTBRANCHCODE.Caption = "Dest Branch Code"
        Me.CDESTBRANCHCODE.FieldName = "CDESTBRANCHCODE"
        Me.CDESTBRANCHCODE.Name = "CDESTBRANCHCODE"
        Me.CDESTBRANCHCODE.Visible = True
        Me.CDESTBRANCHCODE.VisibleIndex = 2
        '
        'frmcipscorebranchmaster
        '
        Me.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(910, 433)
        Me.Controls.Add(Me.DNFillDisplay)
        Me.Controls.Add(Me.GrConMain)
        Me.Controls.Add(Me.GrpTop)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmcipscorebranchmaster"
        Me.Text = "CIP Score Branch Master"
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgCIPscorebranchMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrpTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpTop.ResumeLayout(False)
        Me.GrpTop.PerformLayout()
        CType(Me.chkscoreblank.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccCheckController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkscore6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkscore5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkscore4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkscore3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkscore2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkscore1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkscore0.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leage.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lebranchtype.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrConMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrVwMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leDestBranchType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
