Partial Public Class frmFormTrackerReceived
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFormTrackerReceived))
        Me.brmainmenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.Bar3 = New DevExpress.XtraBars.Bar()
        Me.BarStaticItem1 = New DevExpress.XtraBars.BarStaticItem()
        Me.mnudate = New DevExpress.XtraBars.BarStaticItem()
        Me.stbarHelp = New DevExpress.XtraBars.BarStaticItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.imgCourierMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.stclabelcontroller = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stctextcontroller = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.lblBranchName = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.TextEdit1 = New DevExpress.XtraEditors.TextEdit()
        Me.GroupControl5 = New DevExpress.XtraEditors.GroupControl()
        Me.TextEdit2 = New DevExpress.XtraEditors.TextEdit()
        Me.LookUpEdit1 = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.ComboBoxEdit1 = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.TextEdit3 = New DevExpress.XtraEditors.TextEdit()
        Me.GroupControl7 = New DevExpress.XtraEditors.GroupControl()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.TextEdit4 = New DevExpress.XtraEditors.TextEdit()
        Me.TextEdit5 = New DevExpress.XtraEditors.TextEdit()
        Me.DateEdit1 = New DevExpress.XtraEditors.DateEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.gcdetails = New DevExpress.XtraEditors.GroupControl()
        Me.GridControl2 = New DevExpress.XtraGrid.GridControl()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.lblbrname = New DevExpress.XtraEditors.LabelControl()
        Me.lblBranch = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtBranch = New DevExpress.XtraEditors.TextEdit()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.ntxtQuantity = New DevExpress.XtraEditors.TextEdit()
        Me.lecourieredit = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblcourier = New DevExpress.XtraEditors.LabelControl()
        Me.cmbIOFlag = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.lblqty = New DevExpress.XtraEditors.LabelControl()
        Me.lblFlag = New DevExpress.XtraEditors.LabelControl()
        Me.lblrefno = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtrefcode = New DevExpress.XtraEditors.TextEdit()
        Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl()
        Me.ctxtOperator = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtDocType = New DevExpress.XtraEditors.TextEdit()
        Me.dtRecgivDate = New DevExpress.XtraEditors.DateEdit()
        Me.lblrecgivdt = New DevExpress.XtraEditors.LabelControl()
        Me.lbloperator = New DevExpress.XtraEditors.LabelControl()
        Me.lbldoctype = New DevExpress.XtraEditors.LabelControl()
        Me.grConSelectedCourier = New DevExpress.XtraGrid.GridControl()
        Me.grvwSelectedCourier = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GroupControl6 = New DevExpress.XtraEditors.GroupControl()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.grConCourierDetails = New DevExpress.XtraGrid.GridControl()
        Me.grvwcourierDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.grConDate = New DevExpress.XtraGrid.GridControl()
        Me.grvwDate = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.cmdAddnew = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdrefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdAccept = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.brmainmenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgCourierMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stclabelcontroller, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stctextcontroller, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl5.SuspendLayout()
        CType(Me.TextEdit2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LookUpEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ComboBoxEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl7.SuspendLayout()
        CType(Me.TextEdit4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateEdit1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DateEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcdetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcdetails.SuspendLayout()
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.ctxtBranch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.ntxtQuantity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lecourieredit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbIOFlag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtrefcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl4.SuspendLayout()
        CType(Me.ctxtOperator.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtDocType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtRecgivDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtRecgivDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConSelectedCourier, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwSelectedCourier, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl6.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.grConCourierDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwcourierDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.grConDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'brmainmenu
        '
        Me.brmainmenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1, Me.Bar3})
        Me.brmainmenu.DockControls.Add(Me.barDockControlTop)
        Me.brmainmenu.DockControls.Add(Me.barDockControlBottom)
        Me.brmainmenu.DockControls.Add(Me.barDockControlLeft)
        Me.brmainmenu.DockControls.Add(Me.barDockControlRight)
        Me.brmainmenu.Form = Me
        Me.brmainmenu.HideBarsWhenMerging = False
        Me.brmainmenu.Images = Me.ImageCollectionNew
        Me.brmainmenu.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarStaticItem1, Me.mnudate, Me.stbarHelp})
        Me.brmainmenu.MaxItemId = 3
        Me.brmainmenu.StatusBar = Me.Bar3
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.BarAppearance.Normal.Options.UseFont = True
        Me.Bar1.BarName = "Main menu"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.MultiLine = True
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Main menu"
        '
        'Bar3
        '
        Me.Bar3.BarAppearance.Normal.ForeColor = System.Drawing.Color.Black
        Me.Bar3.BarAppearance.Normal.Options.UseForeColor = True
        Me.Bar3.BarName = "Status bar"
        Me.Bar3.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.Bar3.DockCol = 0
        Me.Bar3.DockRow = 0
        Me.Bar3.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.Bar3.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarStaticItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.mnudate), New DevExpress.XtraBars.LinkPersistInfo(Me.stbarHelp)})
        Me.Bar3.OptionsBar.AllowQuickCustomization = False
        Me.Bar3.OptionsBar.DrawDragBorder = False
        Me.Bar3.OptionsBar.UseWholeRow = True
        Me.Bar3.Text = "Status bar"
        '
        'BarStaticItem1
        '
        Me.BarStaticItem1.Caption = "Ready"
        Me.BarStaticItem1.Id = 0
        Me.BarStaticItem1.ItemAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarStaticItem1.ItemAppearance.Normal.ForeColor = System.Drawing.Color.Black
        Me.BarStaticItem1.ItemAppearance.Normal.Options.UseFont = True
        Me.BarStaticItem1.ItemAppearance.Normal.Options.UseForeColor = True
        Me.BarStaticItem1.Name = "BarStaticItem1"
        '
        'mnudate
        '
        Me.mnudate.Id = 1
        Me.mnudate.ItemAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnudate.ItemAppearance.Normal.Options.UseFont = True
        Me.mnudate.Name = "mnudate"
        '
        'stbarHelp
        '
        Me.stbarHelp.Id = 2
        Me.stbarHelp.Name = "stbarHelp"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brmainmenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(754, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 406)
        Me.barDockControlBottom.Manager = Me.brmainmenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(754, 25)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brmainmenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 377)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(754, 29)
        Me.barDockControlRight.Manager = Me.brmainmenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 377)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "document_add.ico")
        Me.ImageCollectionNew.Images.SetKeyName(1, "2forma.bmp")
        Me.ImageCollectionNew.Images.SetKeyName(2, "open_files.ico")
        Me.ImageCollectionNew.Images.SetKeyName(3, "save1.ico")
        Me.ImageCollectionNew.InsertGalleryImage("actions_deletecircled.png", "images/actions/deletecircled_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/deletecircled_32x32.png"), 4)
        Me.ImageCollectionNew.Images.SetKeyName(4, "actions_deletecircled.png")
        Me.ImageCollectionNew.Images.SetKeyName(5, "foreign.ico")
        Me.ImageCollectionNew.InsertGalleryImage("actions_close.png", "images/actions/close_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/close_32x32.png"), 6)
        Me.ImageCollectionNew.Images.SetKeyName(6, "actions_close.png")
        Me.ImageCollectionNew.Images.SetKeyName(7, "export.ico")
        Me.ImageCollectionNew.Images.SetKeyName(8, "zoom_in.ico")
        '
        'imgCourierMaster
        '
        Me.imgCourierMaster.ImageStream = CType(resources.GetObject("imgCourierMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgCourierMaster.Images.SetKeyName(0, "subdocument_edit.png")
        Me.imgCourierMaster.Images.SetKeyName(1, "actions_arrowup.png")
        Me.imgCourierMaster.Images.SetKeyName(2, "actions_arrowdown.png")
        Me.imgCourierMaster.Images.SetKeyName(3, "save.png")
        Me.imgCourierMaster.Images.SetKeyName(4, "refresh.png")
        Me.imgCourierMaster.Images.SetKeyName(5, "zoom.ico")
        Me.imgCourierMaster.Images.SetKeyName(6, "flip_horizontal.png")
        Me.imgCourierMaster.Images.SetKeyName(7, "export.ico")
        Me.imgCourierMaster.Images.SetKeyName(8, "export_to_spreadsheet.png")
        '
        'stclabelcontroller
        '
        Me.stclabelcontroller.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stclabelcontroller.Appearance.Options.UseFont = True
        Me.stclabelcontroller.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stclabelcontroller.AppearanceDisabled.Options.UseFont = True
        Me.stclabelcontroller.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stclabelcontroller.AppearanceDropDown.Options.UseFont = True
        Me.stclabelcontroller.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stclabelcontroller.AppearanceDropDownHeader.Options.UseFont = True
        Me.stclabelcontroller.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stclabelcontroller.AppearanceFocused.Options.UseFont = True
        Me.stclabelcontroller.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stclabelcontroller.AppearanceReadOnly.Options.UseFont = True
        '
        'stctextcontroller
        '
        Me.stctextcontroller.Appearance.BackColor = System.Drawing.Color.White
        Me.stctextcontroller.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stctextcontroller.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stctextcontroller.Appearance.Options.UseBackColor = True
        Me.stctextcontroller.Appearance.Options.UseFont = True
        Me.stctextcontroller.Appearance.Options.UseForeColor = True
        Me.stctextcontroller.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stctextcontroller.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stctextcontroller.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stctextcontroller.AppearanceDisabled.Options.UseBackColor = True
        Me.stctextcontroller.AppearanceDisabled.Options.UseFont = True
        Me.stctextcontroller.AppearanceDisabled.Options.UseForeColor = True
        Me.stctextcontroller.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.stctextcontroller.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stctextcontroller.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.stctextcontroller.AppearanceDropDown.Options.UseBackColor = True
        Me.stctextcontroller.AppearanceDropDown.Options.UseFont = True
        Me.stctextcontroller.AppearanceDropDown.Options.UseForeColor = True
        Me.stctextcontroller.AppearanceDropDownHeader.BackColor = System.Drawing.Color.White
        Me.stctextcontroller.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stctextcontroller.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Black
        Me.stctextcontroller.AppearanceDropDownHeader.Options.UseBackColor = True
        Me.stctextcontroller.AppearanceDropDownHeader.Options.UseFont = True
        Me.stctextcontroller.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stctextcontroller.AppearanceFocused.BackColor = System.Drawing.Color.White
        Me.stctextcontroller.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stctextcontroller.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stctextcontroller.AppearanceFocused.Options.UseBackColor = True
        Me.stctextcontroller.AppearanceFocused.Options.UseFont = True
        Me.stctextcontroller.AppearanceFocused.Options.UseForeColor = True
        Me.stctextcontroller.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.stctextcontroller.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.stctextcontroller.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.stctextcontroller.AppearanceReadOnly.Options.UseBackColor = True
        Me.stctextcontroller.AppearanceReadOnly.Options.UseFont = True
        Me.stctextcontroller.AppearanceReadOnly.Options.UseForeColor = True
        '
        'GroupControl2
        '
        Me.GroupControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl2.Appearance.Options.UseFont = True
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.GroupControl2.Controls.Add(Me.lblBranchName)
        Me.GroupControl2.Controls.Add(Me.LabelControl1)
        Me.GroupControl2.Controls.Add(Me.TextEdit1)
        Me.GroupControl2.Location = New System.Drawing.Point(3, 3)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(177, 101)
        Me.GroupControl2.TabIndex = 28
        Me.GroupControl2.Text = "Branch Details"
        '
        'lblBranchName
        '
        Me.lblBranchName.LineVisible = True
        Me.lblBranchName.Location = New System.Drawing.Point(9, 63)
        Me.lblBranchName.Name = "lblBranchName"
        Me.lblBranchName.Size = New System.Drawing.Size(44, 14)
        Me.lblBranchName.StyleController = Me.stclabelcontroller
        Me.lblBranchName.TabIndex = 2
        Me.lblBranchName.Text = "NONE"
        '
        'LabelControl1
        '
        Me.LabelControl1.LineVisible = True
        Me.LabelControl1.Location = New System.Drawing.Point(9, 34)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(60, 14)
        Me.LabelControl1.StyleController = Me.stclabelcontroller
        Me.LabelControl1.TabIndex = 0
        Me.LabelControl1.Text = "Branch Code"
        '
        'TextEdit1
        '
        Me.TextEdit1.Location = New System.Drawing.Point(91, 32)
        Me.TextEdit1.MenuManager = Me.brmainmenu
        Me.TextEdit1.Name = "TextEdit1"
        Me.TextEdit1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TextEdit1.Size = New System.Drawing.Size(81, 22)
        Me.TextEdit1.StyleController = Me.stctextcontroller
        Me.TextEdit1.TabIndex = 1
        '
        'GroupControl5
        '
        Me.GroupControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl5.Appearance.Options.UseFont = True
        Me.GroupControl5.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl5.AppearanceCaption.Options.UseFont = True
        Me.GroupControl5.Controls.Add(Me.TextEdit2)
        Me.GroupControl5.Controls.Add(Me.LookUpEdit1)
        Me.GroupControl5.Controls.Add(Me.LabelControl2)
        Me.GroupControl5.Controls.Add(Me.ComboBoxEdit1)
        Me.GroupControl5.Controls.Add(Me.LabelControl3)
        Me.GroupControl5.Controls.Add(Me.LabelControl4)
        Me.GroupControl5.Controls.Add(Me.LabelControl5)
        Me.GroupControl5.Controls.Add(Me.TextEdit3)
        Me.GroupControl5.Location = New System.Drawing.Point(186, 3)
        Me.GroupControl5.Name = "GroupControl5"
        Me.GroupControl5.Size = New System.Drawing.Size(318, 101)
        Me.GroupControl5.TabIndex = 13
        Me.GroupControl5.Text = "Courier Master"
        '
        'TextEdit2
        '
        Me.TextEdit2.Location = New System.Drawing.Point(239, 62)
        Me.TextEdit2.MenuManager = Me.brmainmenu
        Me.TextEdit2.Name = "TextEdit2"
        Me.TextEdit2.Size = New System.Drawing.Size(69, 22)
        Me.TextEdit2.StyleController = Me.stctextcontroller
        Me.TextEdit2.TabIndex = 5
        '
        'LookUpEdit1
        '
        Me.LookUpEdit1.Location = New System.Drawing.Point(71, 32)
        Me.LookUpEdit1.MenuManager = Me.brmainmenu
        Me.LookUpEdit1.Name = "LookUpEdit1"
        Me.LookUpEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.LookUpEdit1.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Code", "Code", 10, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", "Name")})
        Me.LookUpEdit1.Properties.DisplayMember = "Name"
        Me.LookUpEdit1.Properties.NullText = ""
        Me.LookUpEdit1.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.LookUpEdit1.Size = New System.Drawing.Size(120, 22)
        Me.LookUpEdit1.StyleController = Me.stctextcontroller
        Me.LookUpEdit1.TabIndex = 2
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(5, 33)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(45, 14)
        Me.LabelControl2.StyleController = Me.stclabelcontroller
        Me.LabelControl2.TabIndex = 4
        Me.LabelControl2.Text = "Courier :"
        '
        'ComboBoxEdit1
        '
        Me.ComboBoxEdit1.Location = New System.Drawing.Point(239, 32)
        Me.ComboBoxEdit1.MenuManager = Me.brmainmenu
        Me.ComboBoxEdit1.Name = "ComboBoxEdit1"
        Me.ComboBoxEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ComboBoxEdit1.Properties.Items.AddRange(New Object() {"I", "O"})
        Me.ComboBoxEdit1.Size = New System.Drawing.Size(69, 22)
        Me.ComboBoxEdit1.StyleController = Me.stctextcontroller
        Me.ComboBoxEdit1.TabIndex = 3
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(197, 64)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(25, 14)
        Me.LabelControl3.StyleController = Me.stclabelcontroller
        Me.LabelControl3.TabIndex = 12
        Me.LabelControl3.Text = "Qty :"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(197, 33)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(25, 14)
        Me.LabelControl4.StyleController = Me.stclabelcontroller
        Me.LabelControl4.TabIndex = 0
        Me.LabelControl4.Text = "Flag :"
        '
        'LabelControl5
        '
        Me.LabelControl5.Location = New System.Drawing.Point(5, 64)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(45, 14)
        Me.LabelControl5.StyleController = Me.stclabelcontroller
        Me.LabelControl5.TabIndex = 2
        Me.LabelControl5.Text = "Ref No :"
        '
        'TextEdit3
        '
        Me.TextEdit3.Location = New System.Drawing.Point(71, 61)
        Me.TextEdit3.MenuManager = Me.brmainmenu
        Me.TextEdit3.Name = "TextEdit3"
        Me.TextEdit3.Size = New System.Drawing.Size(120, 22)
        Me.TextEdit3.StyleController = Me.stctextcontroller
        Me.TextEdit3.TabIndex = 4
        '
        'GroupControl7
        '
        Me.GroupControl7.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl7.Appearance.Options.UseFont = True
        Me.GroupControl7.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl7.AppearanceCaption.Options.UseFont = True
        Me.GroupControl7.Controls.Add(Me.SimpleButton1)
        Me.GroupControl7.Controls.Add(Me.TextEdit4)
        Me.GroupControl7.Controls.Add(Me.TextEdit5)
        Me.GroupControl7.Controls.Add(Me.DateEdit1)
        Me.GroupControl7.Controls.Add(Me.LabelControl6)
        Me.GroupControl7.Controls.Add(Me.LabelControl7)
        Me.GroupControl7.Controls.Add(Me.LabelControl8)
        Me.GroupControl7.Location = New System.Drawing.Point(510, 3)
        Me.GroupControl7.Name = "GroupControl7"
        Me.GroupControl7.Size = New System.Drawing.Size(354, 101)
        Me.GroupControl7.TabIndex = 11
        Me.GroupControl7.Text = "Consumer Details"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Appearance.ForeColor = System.Drawing.Color.Black
        Me.SimpleButton1.Appearance.Options.UseForeColor = True
        Me.SimpleButton1.Location = New System.Drawing.Point(267, 65)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(82, 25)
        Me.SimpleButton1.StyleController = Me.stclabelcontroller
        Me.SimpleButton1.TabIndex = 12
        Me.SimpleButton1.Text = "Complaint"
        '
        'TextEdit4
        '
        Me.TextEdit4.Location = New System.Drawing.Point(273, 30)
        Me.TextEdit4.MenuManager = Me.brmainmenu
        Me.TextEdit4.Name = "TextEdit4"
        Me.TextEdit4.Size = New System.Drawing.Size(76, 22)
        Me.TextEdit4.StyleController = Me.stctextcontroller
        Me.TextEdit4.TabIndex = 11
        '
        'TextEdit5
        '
        Me.TextEdit5.Location = New System.Drawing.Point(107, 65)
        Me.TextEdit5.MenuManager = Me.brmainmenu
        Me.TextEdit5.Name = "TextEdit5"
        Me.TextEdit5.Size = New System.Drawing.Size(147, 22)
        Me.TextEdit5.StyleController = Me.stctextcontroller
        Me.TextEdit5.TabIndex = 8
        '
        'DateEdit1
        '
        Me.DateEdit1.EditValue = Nothing
        Me.DateEdit1.Location = New System.Drawing.Point(107, 32)
        Me.DateEdit1.MenuManager = Me.brmainmenu
        Me.DateEdit1.Name = "DateEdit1"
        Me.DateEdit1.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.DateEdit1.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.DateEdit1.Size = New System.Drawing.Size(97, 22)
        Me.DateEdit1.StyleController = Me.stctextcontroller
        Me.DateEdit1.TabIndex = 7
        '
        'LabelControl6
        '
        Me.LabelControl6.Location = New System.Drawing.Point(5, 35)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(90, 14)
        Me.LabelControl6.StyleController = Me.stclabelcontroller
        Me.LabelControl6.TabIndex = 8
        Me.LabelControl6.Text = "Dispatched Date :"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(210, 35)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(53, 14)
        Me.LabelControl7.StyleController = Me.stclabelcontroller
        Me.LabelControl7.TabIndex = 4
        Me.LabelControl7.Text = "Docket No"
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(5, 68)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(54, 14)
        Me.LabelControl8.StyleController = Me.stclabelcontroller
        Me.LabelControl8.TabIndex = 0
        Me.LabelControl8.Text = "Doc Type"
        '
        'GridControl1
        '
        Me.GridControl1.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridControl1.Location = New System.Drawing.Point(0, 110)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.MenuManager = Me.brmainmenu
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.Size = New System.Drawing.Size(866, 185)
        Me.GridControl1.TabIndex = 12
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridView1.Appearance.Row.Options.UseFont = True
        Me.GridView1.Appearance.ViewCaption.Options.UseTextOptions = True
        Me.GridView1.Appearance.ViewCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsCustomization.AllowGroup = False
        Me.GridView1.OptionsView.ShowGroupPanel = False
        Me.GridView1.OptionsView.ShowViewCaption = True
        Me.GridView1.ViewCaption = "Consumer Master Grid"
        '
        'gcdetails
        '
        Me.gcdetails.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gcdetails.AppearanceCaption.Options.UseFont = True
        Me.gcdetails.AppearanceCaption.Options.UseTextOptions = True
        Me.gcdetails.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gcdetails.Controls.Add(Me.GridControl2)
        Me.gcdetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gcdetails.Location = New System.Drawing.Point(0, 0)
        Me.gcdetails.Name = "gcdetails"
        Me.gcdetails.Size = New System.Drawing.Size(867, 229)
        Me.gcdetails.TabIndex = 14
        '
        'GridControl2
        '
        Me.GridControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl2.Location = New System.Drawing.Point(2, 20)
        Me.GridControl2.MainView = Me.GridView2
        Me.GridControl2.MenuManager = Me.brmainmenu
        Me.GridControl2.Name = "GridControl2"
        Me.GridControl2.Size = New System.Drawing.Size(863, 207)
        Me.GridControl2.TabIndex = 13
        Me.GridControl2.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView2})
        '
        'GridView2
        '
        Me.GridView2.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridView2.Appearance.Row.Options.UseFont = True
        Me.GridView2.GridControl = Me.GridControl2
        Me.GridView2.Name = "GridView2"
        Me.GridView2.OptionsView.ShowAutoFilterRow = True
        Me.GridView2.OptionsView.ShowGroupPanel = False
        Me.GridView2.ViewCaption = "NORRETEC Serial No Details"
        '
        'SplitContainerControl1
        '
        Me.SplitContainerControl1.CollapsePanel = DevExpress.XtraEditors.SplitCollapsePanel.Panel1
        Me.SplitContainerControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerControl1.Horizontal = False
        Me.SplitContainerControl1.Location = New System.Drawing.Point(0, 29)
        Me.SplitContainerControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.SplitContainerControl1.Name = "SplitContainerControl1"
        '
        'SplitContainerControl1.Panel1
        '
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.GroupControl1)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.GroupControl3)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.GroupControl4)
        Me.SplitContainerControl1.Panel1.Controls.Add(Me.grConSelectedCourier)
        Me.SplitContainerControl1.Panel1.Text = "Panel1"
        '
        'SplitContainerControl1.Panel2
        '
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.GroupControl6)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(754, 377)
        Me.SplitContainerControl1.SplitterPosition = 256
        Me.SplitContainerControl1.TabIndex = 29
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'GroupControl1
        '
        Me.GroupControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GroupControl1.Appearance.Options.UseFont = True
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.LabelControl11)
        Me.GroupControl1.Controls.Add(Me.LabelControl10)
        Me.GroupControl1.Controls.Add(Me.lblbrname)
        Me.GroupControl1.Controls.Add(Me.lblBranch)
        Me.GroupControl1.Controls.Add(Me.ctxtBranch)
        Me.GroupControl1.Location = New System.Drawing.Point(3, 2)
        Me.GroupControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(152, 82)
        Me.GroupControl1.TabIndex = 28
        Me.GroupControl1.Text = "Recipient Details"
        '
        'LabelControl11
        '
        Me.LabelControl11.LineVisible = True
        Me.LabelControl11.Location = New System.Drawing.Point(87, 55)
        Me.LabelControl11.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(0, 14)
        Me.LabelControl11.StyleController = Me.stclabelcontroller
        Me.LabelControl11.TabIndex = 5
        '
        'LabelControl10
        '
        Me.LabelControl10.LineVisible = True
        Me.LabelControl10.Location = New System.Drawing.Point(8, 52)
        Me.LabelControl10.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(35, 14)
        Me.LabelControl10.StyleController = Me.stclabelcontroller
        Me.LabelControl10.TabIndex = 4
        Me.LabelControl10.Text = "Name"
        '
        'lblbrname
        '
        Me.lblbrname.LineVisible = True
        Me.lblbrname.Location = New System.Drawing.Point(87, 55)
        Me.lblbrname.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblbrname.Name = "lblbrname"
        Me.lblbrname.Size = New System.Drawing.Size(0, 14)
        Me.lblbrname.StyleController = Me.stclabelcontroller
        Me.lblbrname.TabIndex = 2
        '
        'lblBranch
        '
        Me.lblBranch.LineVisible = True
        Me.lblBranch.Location = New System.Drawing.Point(8, 31)
        Me.lblBranch.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblBranch.Name = "lblBranch"
        Me.lblBranch.Size = New System.Drawing.Size(30, 14)
        Me.lblBranch.StyleController = Me.stclabelcontroller
        Me.lblBranch.TabIndex = 0
        Me.lblBranch.Text = "Code"
        '
        'ctxtBranch
        '
        Me.ctxtBranch.Location = New System.Drawing.Point(51, 28)
        Me.ctxtBranch.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtBranch.MenuManager = Me.brmainmenu
        Me.ctxtBranch.Name = "ctxtBranch"
        Me.ctxtBranch.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBranch.Size = New System.Drawing.Size(96, 20)
        Me.ctxtBranch.StyleController = Me.stctextcontroller
        Me.ctxtBranch.TabIndex = 1
        Me.ctxtBranch.ToolTip = "Press * for Branch Search."
        '
        'GroupControl3
        '
        Me.GroupControl3.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GroupControl3.Appearance.Options.UseFont = True
        Me.GroupControl3.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GroupControl3.AppearanceCaption.Options.UseFont = True
        Me.GroupControl3.Controls.Add(Me.ntxtQuantity)
        Me.GroupControl3.Controls.Add(Me.lecourieredit)
        Me.GroupControl3.Controls.Add(Me.lblcourier)
        Me.GroupControl3.Controls.Add(Me.cmbIOFlag)
        Me.GroupControl3.Controls.Add(Me.lblqty)
        Me.GroupControl3.Controls.Add(Me.lblFlag)
        Me.GroupControl3.Controls.Add(Me.lblrefno)
        Me.GroupControl3.Controls.Add(Me.ctxtrefcode)
        Me.GroupControl3.Location = New System.Drawing.Point(159, 2)
        Me.GroupControl3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(273, 82)
        Me.GroupControl3.TabIndex = 13
        Me.GroupControl3.Text = "Courier Details"
        '
        'ntxtQuantity
        '
        Me.ntxtQuantity.Location = New System.Drawing.Point(205, 53)
        Me.ntxtQuantity.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ntxtQuantity.MenuManager = Me.brmainmenu
        Me.ntxtQuantity.Name = "ntxtQuantity"
        Me.ntxtQuantity.Size = New System.Drawing.Size(59, 20)
        Me.ntxtQuantity.StyleController = Me.stctextcontroller
        Me.ntxtQuantity.TabIndex = 5
        '
        'lecourieredit
        '
        Me.lecourieredit.Location = New System.Drawing.Point(53, 28)
        Me.lecourieredit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lecourieredit.MenuManager = Me.brmainmenu
        Me.lecourieredit.Name = "lecourieredit"
        Me.lecourieredit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lecourieredit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Code", "Code", 10, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.Default, DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.Default), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("Name", "Name")})
        Me.lecourieredit.Properties.DisplayMember = "Name"
        Me.lecourieredit.Properties.NullText = ""
        Me.lecourieredit.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.lecourieredit.Size = New System.Drawing.Size(111, 20)
        Me.lecourieredit.StyleController = Me.stctextcontroller
        Me.lecourieredit.TabIndex = 2
        '
        'lblcourier
        '
        Me.lblcourier.Location = New System.Drawing.Point(4, 31)
        Me.lblcourier.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblcourier.Name = "lblcourier"
        Me.lblcourier.Size = New System.Drawing.Size(45, 14)
        Me.lblcourier.StyleController = Me.stclabelcontroller
        Me.lblcourier.TabIndex = 4
        Me.lblcourier.Text = "Courier :"
        '
        'cmbIOFlag
        '
        Me.cmbIOFlag.Location = New System.Drawing.Point(205, 28)
        Me.cmbIOFlag.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbIOFlag.MenuManager = Me.brmainmenu
        Me.cmbIOFlag.Name = "cmbIOFlag"
        Me.cmbIOFlag.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbIOFlag.Properties.Items.AddRange(New Object() {"I", "O"})
        Me.cmbIOFlag.Size = New System.Drawing.Size(59, 20)
        Me.cmbIOFlag.StyleController = Me.stctextcontroller
        Me.cmbIOFlag.TabIndex = 3
        '
        'lblqty
        '
        Me.lblqty.Location = New System.Drawing.Point(169, 56)
        Me.lblqty.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblqty.Name = "lblqty"
        Me.lblqty.Size = New System.Drawing.Size(25, 14)
        Me.lblqty.StyleController = Me.stclabelcontroller
        Me.lblqty.TabIndex = 12
        Me.lblqty.Text = "Qty :"
        '
        'lblFlag
        '
        Me.lblFlag.Location = New System.Drawing.Point(169, 31)
        Me.lblFlag.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblFlag.Name = "lblFlag"
        Me.lblFlag.Size = New System.Drawing.Size(25, 14)
        Me.lblFlag.StyleController = Me.stclabelcontroller
        Me.lblFlag.TabIndex = 0
        Me.lblFlag.Text = "Flag :"
        '
        'lblrefno
        '
        Me.lblrefno.Location = New System.Drawing.Point(4, 56)
        Me.lblrefno.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblrefno.Name = "lblrefno"
        Me.lblrefno.Size = New System.Drawing.Size(45, 14)
        Me.lblrefno.StyleController = Me.stclabelcontroller
        Me.lblrefno.TabIndex = 2
        Me.lblrefno.Text = "Ref No :"
        '
        'ctxtrefcode
        '
        Me.ctxtrefcode.Location = New System.Drawing.Point(53, 53)
        Me.ctxtrefcode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtrefcode.MenuManager = Me.brmainmenu
        Me.ctxtrefcode.Name = "ctxtrefcode"
        Me.ctxtrefcode.Size = New System.Drawing.Size(111, 20)
        Me.ctxtrefcode.StyleController = Me.stctextcontroller
        Me.ctxtrefcode.TabIndex = 4
        '
        'GroupControl4
        '
        Me.GroupControl4.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GroupControl4.Appearance.Options.UseFont = True
        Me.GroupControl4.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GroupControl4.AppearanceCaption.Options.UseFont = True
        Me.GroupControl4.Controls.Add(Me.ctxtOperator)
        Me.GroupControl4.Controls.Add(Me.ctxtDocType)
        Me.GroupControl4.Controls.Add(Me.dtRecgivDate)
        Me.GroupControl4.Controls.Add(Me.lblrecgivdt)
        Me.GroupControl4.Controls.Add(Me.lbloperator)
        Me.GroupControl4.Controls.Add(Me.lbldoctype)
        Me.GroupControl4.Location = New System.Drawing.Point(437, 2)
        Me.GroupControl4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupControl4.Name = "GroupControl4"
        Me.GroupControl4.Size = New System.Drawing.Size(315, 82)
        Me.GroupControl4.TabIndex = 11
        Me.GroupControl4.Text = "Document Details"
        '
        'ctxtOperator
        '
        Me.ctxtOperator.Location = New System.Drawing.Point(241, 27)
        Me.ctxtOperator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtOperator.MenuManager = Me.brmainmenu
        Me.ctxtOperator.Name = "ctxtOperator"
        Me.ctxtOperator.Size = New System.Drawing.Size(65, 20)
        Me.ctxtOperator.StyleController = Me.stctextcontroller
        Me.ctxtOperator.TabIndex = 11
        '
        'ctxtDocType
        '
        Me.ctxtDocType.Location = New System.Drawing.Point(84, 53)
        Me.ctxtDocType.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtDocType.MenuManager = Me.brmainmenu
        Me.ctxtDocType.Name = "ctxtDocType"
        Me.ctxtDocType.Size = New System.Drawing.Size(222, 20)
        Me.ctxtDocType.StyleController = Me.stctextcontroller
        Me.ctxtDocType.TabIndex = 8
        '
        'dtRecgivDate
        '
        Me.dtRecgivDate.EditValue = Nothing
        Me.dtRecgivDate.Location = New System.Drawing.Point(84, 28)
        Me.dtRecgivDate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtRecgivDate.MenuManager = Me.brmainmenu
        Me.dtRecgivDate.Name = "dtRecgivDate"
        Me.dtRecgivDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtRecgivDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtRecgivDate.Size = New System.Drawing.Size(95, 20)
        Me.dtRecgivDate.StyleController = Me.stctextcontroller
        Me.dtRecgivDate.TabIndex = 7
        '
        'lblrecgivdt
        '
        Me.lblrecgivdt.Location = New System.Drawing.Point(6, 31)
        Me.lblrecgivdt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblrecgivdt.Name = "lblrecgivdt"
        Me.lblrecgivdt.Size = New System.Drawing.Size(75, 14)
        Me.lblrecgivdt.StyleController = Me.stclabelcontroller
        Me.lblrecgivdt.TabIndex = 8
        Me.lblrecgivdt.Text = "Received Date"
        '
        'lbloperator
        '
        Me.lbloperator.Location = New System.Drawing.Point(180, 31)
        Me.lbloperator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lbloperator.Name = "lbloperator"
        Me.lbloperator.Size = New System.Drawing.Size(53, 14)
        Me.lbloperator.StyleController = Me.stclabelcontroller
        Me.lbloperator.TabIndex = 4
        Me.lbloperator.Text = "Docket No"
        '
        'lbldoctype
        '
        Me.lbldoctype.Location = New System.Drawing.Point(6, 56)
        Me.lbldoctype.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lbldoctype.Name = "lbldoctype"
        Me.lbldoctype.Size = New System.Drawing.Size(54, 14)
        Me.lbldoctype.StyleController = Me.stclabelcontroller
        Me.lbldoctype.TabIndex = 0
        Me.lbldoctype.Text = "Doc Type"
        '
        'grConSelectedCourier
        '
        Me.grConSelectedCourier.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.grConSelectedCourier.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConSelectedCourier.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grConSelectedCourier.Location = New System.Drawing.Point(0, 82)
        Me.grConSelectedCourier.MainView = Me.grvwSelectedCourier
        Me.grConSelectedCourier.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConSelectedCourier.MenuManager = Me.brmainmenu
        Me.grConSelectedCourier.Name = "grConSelectedCourier"
        Me.grConSelectedCourier.Size = New System.Drawing.Size(754, 174)
        Me.grConSelectedCourier.TabIndex = 12
        Me.grConSelectedCourier.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwSelectedCourier})
        '
        'grvwSelectedCourier
        '
        Me.grvwSelectedCourier.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grvwSelectedCourier.Appearance.Row.Options.UseFont = True
        Me.grvwSelectedCourier.Appearance.ViewCaption.Options.UseTextOptions = True
        Me.grvwSelectedCourier.Appearance.ViewCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grvwSelectedCourier.ColumnPanelRowHeight = 30
        Me.grvwSelectedCourier.GridControl = Me.grConSelectedCourier
        Me.grvwSelectedCourier.Name = "grvwSelectedCourier"
        Me.grvwSelectedCourier.OptionsCustomization.AllowGroup = False
        Me.grvwSelectedCourier.OptionsView.ShowGroupPanel = False
        Me.grvwSelectedCourier.OptionsView.ShowViewCaption = True
        Me.grvwSelectedCourier.ViewCaption = "Consumer Master Grid"
        '
        'GroupControl6
        '
        Me.GroupControl6.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl6.AppearanceCaption.Options.UseFont = True
        Me.GroupControl6.AppearanceCaption.Options.UseTextOptions = True
        Me.GroupControl6.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GroupControl6.Controls.Add(Me.PanelControl2)
        Me.GroupControl6.Controls.Add(Me.PanelControl1)
        Me.GroupControl6.Controls.Add(Me.cmdAddnew)
        Me.GroupControl6.Controls.Add(Me.cmdrefresh)
        Me.GroupControl6.Controls.Add(Me.cmdAccept)
        Me.GroupControl6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl6.Location = New System.Drawing.Point(0, 0)
        Me.GroupControl6.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupControl6.Name = "GroupControl6"
        Me.GroupControl6.Size = New System.Drawing.Size(754, 116)
        Me.GroupControl6.TabIndex = 14
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.grConCourierDetails)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl2.Location = New System.Drawing.Point(145, 20)
        Me.PanelControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(607, 94)
        Me.PanelControl2.TabIndex = 21
        '
        'grConCourierDetails
        '
        Me.grConCourierDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConCourierDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConCourierDetails.Location = New System.Drawing.Point(2, 2)
        Me.grConCourierDetails.MainView = Me.grvwcourierDetails
        Me.grConCourierDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConCourierDetails.MenuManager = Me.brmainmenu
        Me.grConCourierDetails.Name = "grConCourierDetails"
        Me.grConCourierDetails.Size = New System.Drawing.Size(603, 90)
        Me.grConCourierDetails.TabIndex = 19
        Me.grConCourierDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwcourierDetails})
        '
        'grvwcourierDetails
        '
        Me.grvwcourierDetails.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grvwcourierDetails.Appearance.Row.Options.UseFont = True
        Me.grvwcourierDetails.ColumnPanelRowHeight = 30
        Me.grvwcourierDetails.GridControl = Me.grConCourierDetails
        Me.grvwcourierDetails.Name = "grvwcourierDetails"
        Me.grvwcourierDetails.OptionsView.ShowAutoFilterRow = True
        Me.grvwcourierDetails.OptionsView.ShowGroupPanel = False
        Me.grvwcourierDetails.ViewCaption = "NORRETEC Serial No Details"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.grConDate)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Left
        Me.PanelControl1.Location = New System.Drawing.Point(2, 20)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(143, 94)
        Me.PanelControl1.TabIndex = 20
        '
        'grConDate
        '
        Me.grConDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConDate.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConDate.Location = New System.Drawing.Point(2, 2)
        Me.grConDate.MainView = Me.grvwDate
        Me.grConDate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConDate.MenuManager = Me.brmainmenu
        Me.grConDate.Name = "grConDate"
        Me.grConDate.Size = New System.Drawing.Size(139, 90)
        Me.grConDate.TabIndex = 17
        Me.grConDate.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwDate})
        '
        'grvwDate
        '
        Me.grvwDate.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grvwDate.Appearance.Row.Options.UseFont = True
        Me.grvwDate.ColumnPanelRowHeight = 30
        Me.grvwDate.GridControl = Me.grConDate
        Me.grvwDate.Name = "grvwDate"
        Me.grvwDate.OptionsSelection.MultiSelect = True
        Me.grvwDate.OptionsView.ShowAutoFilterRow = True
        Me.grvwDate.OptionsView.ShowGroupPanel = False
        Me.grvwDate.ViewCaption = "NORRETEC Serial No Details"
        '
        'cmdAddnew
        '
        Me.cmdAddnew.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cmdAddnew.Appearance.Options.UseForeColor = True
        Me.cmdAddnew.ImageOptions.ImageIndex = 0
        Me.cmdAddnew.ImageOptions.ImageList = Me.imgCourierMaster
        Me.cmdAddnew.Location = New System.Drawing.Point(663, 1)
        Me.cmdAddnew.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdAddnew.Name = "cmdAddnew"
        Me.cmdAddnew.Size = New System.Drawing.Size(65, 17)
        Me.cmdAddnew.StyleController = Me.stclabelcontroller
        Me.cmdAddnew.TabIndex = 18
        Me.cmdAddnew.Text = "Add New"
        '
        'cmdrefresh
        '
        Me.cmdrefresh.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cmdrefresh.Appearance.Options.UseForeColor = True
        Me.cmdrefresh.ImageOptions.ImageIndex = 4
        Me.cmdrefresh.ImageOptions.ImageList = Me.imgCourierMaster
        Me.cmdrefresh.Location = New System.Drawing.Point(529, 0)
        Me.cmdrefresh.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdrefresh.Name = "cmdrefresh"
        Me.cmdrefresh.Size = New System.Drawing.Size(65, 18)
        Me.cmdrefresh.StyleController = Me.stclabelcontroller
        Me.cmdrefresh.TabIndex = 16
        Me.cmdrefresh.Text = "Refresh"
        '
        'cmdAccept
        '
        Me.cmdAccept.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cmdAccept.Appearance.Options.UseForeColor = True
        Me.cmdAccept.ImageOptions.ImageIndex = 3
        Me.cmdAccept.ImageOptions.ImageList = Me.imgCourierMaster
        Me.cmdAccept.Location = New System.Drawing.Point(599, 1)
        Me.cmdAccept.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdAccept.Name = "cmdAccept"
        Me.cmdAccept.Size = New System.Drawing.Size(58, 17)
        Me.cmdAccept.StyleController = Me.stclabelcontroller
        Me.cmdAccept.TabIndex = 15
        Me.cmdAccept.Text = "Accept"
        '
        'frmFormTrackerReceived
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(754, 431)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "frmFormTrackerReceived"
        Me.Text = "License Details Grid"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.brmainmenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgCourierMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stclabelcontroller, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stctextcontroller, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl5.ResumeLayout(False)
        Me.GroupControl5.PerformLayout()
        CType(Me.TextEdit2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LookUpEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ComboBoxEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl7.ResumeLayout(False)
        Me.GroupControl7.PerformLayout()
        CType(Me.TextEdit4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateEdit1.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DateEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcdetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcdetails.ResumeLayout(False)
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.ctxtBranch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        Me.GroupControl3.PerformLayout()
        CType(Me.ntxtQuantity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lecourieredit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbIOFlag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtrefcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl4.ResumeLayout(False)
        Me.GroupControl4.PerformLayout()
        CType(Me.ctxtOperator.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtDocType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtRecgivDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtRecgivDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConSelectedCourier, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwSelectedCourier, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl6.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.grConCourierDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwcourierDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.grConDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
