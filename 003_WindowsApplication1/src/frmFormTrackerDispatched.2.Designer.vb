Partial Class frmFormTrackerDispatched
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFormTrackerDispatched))
        Me.brmainmenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.BarStaticItem1 = New DevExpress.XtraBars.BarStaticItem()
        Me.imgCourierMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ctxtBranch = New DevExpress.XtraEditors.TextEdit()
        Me.stctextcontroller = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.lblBranch = New DevExpress.XtraEditors.LabelControl()
        Me.stclabelcontroller = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl()
        Me.ctxtOperator = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtDocType = New DevExpress.XtraEditors.TextEdit()
        Me.dtRecgivDate = New DevExpress.XtraEditors.DateEdit()
        Me.lblrecgivdt = New DevExpress.XtraEditors.LabelControl()
        Me.lbloperator = New DevExpress.XtraEditors.LabelControl()
        Me.lbldoctype = New DevExpress.XtraEditors.LabelControl()
        Me.grConSelectedCourier = New DevExpress.XtraGrid.GridControl()
        Me.grvwSelectedCourier = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepoTxtRemarks = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.SplitContainerControl1 = New DevExpress.XtraEditors.SplitContainerControl()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.lblBranchName = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.ntxtQuantity = New DevExpress.XtraEditors.TextEdit()
        Me.lecourieredit = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblcourier = New DevExpress.XtraEditors.LabelControl()
        Me.cmbIOFlag = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.lblqty = New DevExpress.XtraEditors.LabelControl()
        Me.lblFlag = New DevExpress.XtraEditors.LabelControl()
        Me.lblrefno = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtrefcode = New DevExpress.XtraEditors.TextEdit()
        Me.GroupControl13 = New DevExpress.XtraEditors.GroupControl()
        Me.stbarHelp = New DevExpress.XtraEditors.LabelControl()
        Me.mnudate = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.gcdetails = New DevExpress.XtraEditors.GroupControl()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.grConCourierDetails = New DevExpress.XtraGrid.GridControl()
        Me.grvwcourierDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Repository = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.GridColumn24 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryTxtRem = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.RepositoryItemFontEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemFontEdit()
        Me.RepositorytxtRemarks = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit()
        Me.GroupControl5 = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.grConDate = New DevExpress.XtraGrid.GridControl()
        Me.grvwDate = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.cmdAddnew = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdrefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.cmdAccept = New DevExpress.XtraEditors.SimpleButton()
        CType(Me.brmainmenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgCourierMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBranch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stctextcontroller, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stclabelcontroller, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl4.SuspendLayout()
        CType(Me.ctxtOperator.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtDocType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtRecgivDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtRecgivDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConSelectedCourier, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwSelectedCourier, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepoTxtRemarks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerControl1.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.ntxtQuantity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lecourieredit.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbIOFlag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtrefcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl13.SuspendLayout()
        CType(Me.gcdetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcdetails.SuspendLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.grConCourierDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwcourierDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repository, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryTxtRem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemFontEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositorytxtRemarks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl5.SuspendLayout()
        CType(Me.grConDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwDate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'brmainmenu
        '
        Me.brmainmenu.AllowCustomization = False
        Me.brmainmenu.AllowQuickCustomization = False
        Me.brmainmenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.brmainmenu.DockControls.Add(Me.barDockControlTop)
        Me.brmainmenu.DockControls.Add(Me.barDockControlBottom)
        Me.brmainmenu.DockControls.Add(Me.barDockControlLeft)
        Me.brmainmenu.DockControls.Add(Me.barDockControlRight)
        Me.brmainmenu.Form = Me
        Me.brmainmenu.HideBarsWhenMerging = False
        Me.brmainmenu.Images = Me.ImageCollectionNew
        Me.brmainmenu.Items.AddRange(New DevExpress.XtraBars.BarItem() {CType(Me.BarStaticItem1, DevExpress.XtraBars.BarItem)})
        Me.brmainmenu.MaxItemId = 2
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.BarAppearance.Normal.Options.UseFont = True
        Me.Bar1.BarName = "Custom 2"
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
        Me.Bar1.Text = "Custom 2"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brmainmenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(898, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 400)
        Me.barDockControlBottom.Manager = Me.brmainmenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(898, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brmainmenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 371)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(898, 29)
        Me.barDockControlRight.Manager = Me.brmainmenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 371)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "history-22x22.png")
        Me.ImageCollectionNew.Images.SetKeyName(1, "sign-add-22x22-2.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "sign-delete-22x22.png")
        Me.ImageCollectionNew.Images.SetKeyName(3, "doc-add-22x22.png")
        Me.ImageCollectionNew.InsertGalleryImage("attention_32x32.png", "images/actions/attention_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/attention_32x32.png"), 4)
        Me.ImageCollectionNew.Images.SetKeyName(4, "attention_32x32.png")
        Me.ImageCollectionNew.Images.SetKeyName(5, "Key_22x22.png")
        Me.ImageCollectionNew.InsertGalleryImage("redchecked_16x16.png", "images/arrows/redchecked_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/arrows/redchecked_16x16.png"), 6)
        Me.ImageCollectionNew.Images.SetKeyName(6, "redchecked_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(7, "test-passed-2.png")
        Me.ImageCollectionNew.Images.SetKeyName(8, "exit-22x22.png")
        Me.ImageCollectionNew.InsertGalleryImage("edit_32x32.png", "images/edit/edit_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/edit/edit_32x32.png"), 9)
        Me.ImageCollectionNew.Images.SetKeyName(9, "edit_32x32.png")
        '
        'BarStaticItem1
        '
        Me.BarStaticItem1.Caption = "Dispatched List"
        Me.BarStaticItem1.Id = 0
        Me.BarStaticItem1.ItemAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarStaticItem1.ItemAppearance.Normal.Options.UseFont = True
        Me.BarStaticItem1.Name = "BarStaticItem1"
        '
        'imgCourierMaster
        '
        Me.imgCourierMaster.ImageStream = CType(resources.GetObject("imgCourierMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgCourierMaster.Images.SetKeyName(0, "sign-add-22x22.png")
        Me.imgCourierMaster.Images.SetKeyName(1, "pencil_32x32.png")
        Me.imgCourierMaster.Images.SetKeyName(2, "delete2.png")
        Me.imgCourierMaster.Images.SetKeyName(3, "cancel.png")
        Me.imgCourierMaster.Images.SetKeyName(4, "document-refresh.png")
        Me.imgCourierMaster.Images.SetKeyName(5, "sign-yes-22x22-3.png")
        Me.imgCourierMaster.Images.SetKeyName(6, "Refresh_16x16.png")
        Me.imgCourierMaster.Images.SetKeyName(7, "test-passed-2.png")
        Me.imgCourierMaster.Images.SetKeyName(8, "navigation-minimize-32x32.png")
        Me.imgCourierMaster.Images.SetKeyName(9, "accept_16x16.png")
        '
        'ctxtBranch
        '
        Me.ctxtBranch.Location = New System.Drawing.Point(47, 27)
        Me.ctxtBranch.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtBranch.MenuManager = Me.brmainmenu
        Me.ctxtBranch.Name = "ctxtBranch"
        Me.ctxtBranch.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtBranch.Size = New System.Drawing.Size(96, 20)
        Me.ctxtBranch.StyleController = Me.stctextcontroller
        Me.ctxtBranch.TabIndex = 1
        Me.ctxtBranch.ToolTip = "Platoon"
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
        'lblBranch
        '
        Me.lblBranch.LineVisible = True
        Me.lblBranch.Location = New System.Drawing.Point(4, 30)
        Me.lblBranch.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblBranch.Name = "lblBranch"
        Me.lblBranch.Size = New System.Drawing.Size(30, 14)
        Me.lblBranch.StyleController = Me.stclabelcontroller
        Me.lblBranch.TabIndex = 0
        Me.lblBranch.Text = "Branch"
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
        Me.GroupControl4.Location = New System.Drawing.Point(438, 2)
        Me.GroupControl4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupControl4.Name = "GroupControl4"
        Me.GroupControl4.Size = New System.Drawing.Size(324, 82)
        Me.GroupControl4.TabIndex = 11
        Me.GroupControl4.Text = "Document Details"
        '
        'ctxtOperator
        '
        Me.ctxtOperator.Location = New System.Drawing.Point(263, 27)
        Me.ctxtOperator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtOperator.MenuManager = Me.brmainmenu
        Me.ctxtOperator.Name = "ctxtOperator"
        Me.ctxtOperator.Size = New System.Drawing.Size(56, 20)
        Me.ctxtOperator.StyleController = Me.stctextcontroller
        Me.ctxtOperator.TabIndex = 11
        '
        'ctxtDocType
        '
        Me.ctxtDocType.Location = New System.Drawing.Point(100, 53)
        Me.ctxtDocType.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtDocType.MenuManager = Me.brmainmenu
        Me.ctxtDocType.Name = "ctxtDocType"
        Me.ctxtDocType.Size = New System.Drawing.Size(219, 20)
        Me.ctxtDocType.StyleController = Me.stctextcontroller
        Me.ctxtDocType.TabIndex = 8
        '
        'dtRecgivDate
        '
        Me.dtRecgivDate.EditValue = Nothing
        Me.dtRecgivDate.Location = New System.Drawing.Point(100, 27)
        Me.dtRecgivDate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dtRecgivDate.MenuManager = Me.brmainmenu
        Me.dtRecgivDate.Name = "dtRecgivDate"
        Me.dtRecgivDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtRecgivDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.dtRecgivDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.dtRecgivDate.Size = New System.Drawing.Size(91, 20)
        Me.dtRecgivDate.StyleController = Me.stctextcontroller
        Me.dtRecgivDate.TabIndex = 7
        '
        'lblrecgivdt
        '
        Me.lblrecgivdt.Location = New System.Drawing.Point(5, 30)
        Me.lblrecgivdt.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblrecgivdt.Name = "lblrecgivdt"
        Me.lblrecgivdt.Size = New System.Drawing.Size(90, 14)
        Me.lblrecgivdt.StyleController = Me.stclabelcontroller
        Me.lblrecgivdt.TabIndex = 8
        Me.lblrecgivdt.Text = "Received date"
        '
        'lbloperator
        '
        Me.lbloperator.Location = New System.Drawing.Point(200, 30)
        Me.lbloperator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lbloperator.Name = "lbloperator"
        Me.lbloperator.Size = New System.Drawing.Size(53, 14)
        Me.lbloperator.StyleController = Me.stclabelcontroller
        Me.lbloperator.TabIndex = 4
        Me.lbloperator.Text = "Operator"
        '
        'lbldoctype
        '
        Me.lbldoctype.Location = New System.Drawing.Point(5, 56)
        Me.lbldoctype.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lbldoctype.Name = "lbldoctype"
        Me.lbldoctype.Size = New System.Drawing.Size(54, 14)
        Me.lbldoctype.StyleController = Me.stclabelcontroller
        Me.lbldoctype.TabIndex = 0
        Me.lbldoctype.Text = "Doc Name"
        '
        'grConSelectedCourier
        '
        Me.grConSelectedCourier.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.grConSelectedCourier.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConSelectedCourier.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.grConSelectedCourier.Location = New System.Drawing.Point(0, 88)
        Me.grConSelectedCourier.MainView = Me.grvwSelectedCourier
        Me.grConSelectedCourier.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConSelectedCourier.MenuManager = Me.brmainmenu
        Me.grConSelectedCourier.Name = "grConSelectedCourier"
        Me.grConSelectedCourier.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepoTxtRemarks})
        Me.grConSelectedCourier.Size = New System.Drawing.Size(898, 207)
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
        Me.grvwSelectedCourier.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.GridColumn7, Me.GridColumn8, Me.GridColumn9, Me.GridColumn10, Me.GridColumn11, Me.GridColumn12, Me.GridColumn13, Me.GridColumn14, Me.GridColumn15, Me.GridColumn16, Me.GridColumn17})
        Me.grvwSelectedCourier.GridControl = Me.grConSelectedCourier
        Me.grvwSelectedCourier.Name = "grvwSelectedCourier"
        Me.grvwSelectedCourier.OptionsCustomization.AllowGroup = False
        Me.grvwSelectedCourier.OptionsSelection.MultiSelect = True
        Me.grvwSelectedCourier.OptionsView.ShowGroupPanel = False
        Me.grvwSelectedCourier.OptionsView.ShowViewCaption = True
        Me.grvwSelectedCourier.ViewCaption = "Dispatch list"
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn1.AppearanceCell.Options.UseFont = True
        Me.GridColumn1.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn1.AppearanceHeader.Options.UseFont = True
        Me.GridColumn1.Caption = "Reference No"
        Me.GridColumn1.FieldName = "ID"
        Me.GridColumn1.Name = "REFNO"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn2.AppearanceCell.Options.UseFont = True
        Me.GridColumn2.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn2.AppearanceHeader.Options.UseFont = True
        Me.GridColumn2.Caption = "Courier"
        Me.GridColumn2.FieldName = "Name"
        Me.GridColumn2.Name = "COURIER"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn3.AppearanceCell.Options.UseFont = True
        Me.GridColumn3.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn3.AppearanceHeader.Options.UseFont = True
        Me.GridColumn3.Caption = "Quantity "
        Me.GridColumn3.FieldName = "QUANTITY"
        Me.GridColumn3.Name = "QUANTITY"
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 2
        '
        'GridColumn4
        '
        Me.GridColumn4.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn4.AppearanceCell.Options.UseFont = True
        Me.GridColumn4.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn4.AppearanceHeader.Options.UseFont = True
        Me.GridColumn4.Caption = "I/O Flag"
        Me.GridColumn4.FieldName = "IOFLAG"
        Me.GridColumn4.Name = "IOFLAG"
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 3
        '
        'GridColumn5
        '
        Me.GridColumn5.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn5.AppearanceCell.Options.UseFont = True
        Me.GridColumn5.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn5.AppearanceHeader.Options.UseFont = True
        Me.GridColumn5.Caption = "Officer"
        Me.GridColumn5.FieldName = "ID"
        Me.GridColumn5.Name = "ID"
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 4
        '
        'GridColumn6
        '
        Me.GridColumn6.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn6.AppearanceCell.Options.UseFont = True
        Me.GridColumn6.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn6.AppearanceHeader.Options.UseFont = True
        Me.GridColumn6.Caption = "REMARKS"
        Me.GridColumn6.ColumnEdit = Me.RepoTxtRemarks
        Me.GridColumn6.FieldName = "REMARKS"
        Me.GridColumn6.Name = "REMARKS"
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 5
        '
        'RepoTxtRemarks
        '
        Me.RepoTxtRemarks.AutoHeight = False
        Me.RepoTxtRemarks.Name = "RepoTxtRemarks"
        '
        'GridColumn7
        '
        Me.GridColumn7.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn7.AppearanceCell.Options.UseFont = True
        Me.GridColumn7.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn7.AppearanceHeader.Options.UseFont = True
        Me.GridColumn7.Caption = "Operator"
        Me.GridColumn7.FieldName = "Operator"
        Me.GridColumn7.Name = "DATE"
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 6
        '
        'GridColumn8
        '
        Me.GridColumn8.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn8.AppearanceCell.Options.UseFont = True
        Me.GridColumn8.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn8.AppearanceHeader.Options.UseFont = True
        Me.GridColumn8.Caption = "Doc Type"
        Me.GridColumn8.FieldName = "DOCTYPE"
        Me.GridColumn8.Name = "DOCTYPE"
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 7
        '
        'GridColumn9
        '
        Me.GridColumn9.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn9.AppearanceCell.Options.UseFont = True
        Me.GridColumn9.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn9.AppearanceHeader.Options.UseFont = True
        Me.GridColumn9.Caption = "Branch code"
        Me.GridColumn9.FieldName = "BRANCH"
        Me.GridColumn9.Name = "BRANCH"
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 8
        '
        'GridColumn10
        '
        Me.GridColumn10.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn10.AppearanceCell.Options.UseFont = True
        Me.GridColumn10.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn10.AppearanceHeader.Options.UseFont = True
        Me.GridColumn10.Caption = "Date"
        Me.GridColumn10.FieldName = "Date"
        Me.GridColumn10.Name = "CCMRN"
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 9
        '
        'GridColumn11
        '
        Me.GridColumn11.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn11.AppearanceCell.Options.UseFont = True
        Me.GridColumn11.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn11.AppearanceHeader.Options.UseFont = True
        Me.GridColumn11.Caption = "Station"
        Me.GridColumn11.FieldName = "Station"
        Me.GridColumn11.Name = "STATION"
        Me.GridColumn11.Visible = True
        Me.GridColumn11.VisibleIndex = 10
        '
        'GridColumn12
        '
        Me.GridColumn12.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn12.AppearanceCell.Options.UseFont = True
        Me.GridColumn12.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn12.AppearanceHeader.Options.UseFont = True
        Me.GridColumn12.Caption = "Treatment"
        Me.GridColumn12.FieldName = "TREATMENT"
        Me.GridColumn12.Name = "TREATMENT"
        Me.GridColumn12.Visible = True
        Me.GridColumn12.VisibleIndex = 11
        '
        'GridColumn13
        '
        Me.GridColumn13.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn13.AppearanceCell.Options.UseFont = True
        Me.GridColumn13.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn13.AppearanceHeader.Options.UseFont = True
        Me.GridColumn13.Caption = "StationType"
        Me.GridColumn13.FieldName = "StationType"
        Me.GridColumn13.Name = "Station Type"
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 12
        '
        'GridColumn14
        '
        Me.GridColumn14.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn14.AppearanceCell.Options.UseFont = True
        Me.GridColumn14.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn14.AppearanceHeader.Options.UseFont = True
        Me.GridColumn14.Caption = "Branch"
        Me.GridColumn14.FieldName = "STATUS"
        Me.GridColumn14.Name = "Status"
        '
        'GridColumn15
        '
        Me.GridColumn15.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn15.AppearanceCell.Options.UseFont = True
        Me.GridColumn15.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn15.AppearanceHeader.Options.UseFont = True
        Me.GridColumn15.Caption = "RECEIPTTYPE"
        Me.GridColumn15.FieldName = "RECEIPTTYPE"
        Me.GridColumn15.Name = "RECEIPTTYPE"
        '
        'GridColumn16
        '
        Me.GridColumn16.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn16.AppearanceCell.Options.UseFont = True
        Me.GridColumn16.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn16.AppearanceHeader.Options.UseFont = True
        Me.GridColumn16.Caption = "BranchName"
        Me.GridColumn16.FieldName = "BranchName"
        Me.GridColumn16.Name = "BranchName"
        '
        'GridColumn17
        '
        Me.GridColumn17.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn17.AppearanceCell.Options.UseFont = True
        Me.GridColumn17.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn17.AppearanceHeader.Options.UseFont = True
        Me.GridColumn17.Caption = "Locn"
        Me.GridColumn17.FieldName = "Locn"
        Me.GridColumn17.Name = "Locn"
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
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.GroupControl13)
        Me.SplitContainerControl1.Panel2.Controls.Add(Me.gcdetails)
        Me.SplitContainerControl1.Panel2.Text = "Panel2"
        Me.SplitContainerControl1.Size = New System.Drawing.Size(898, 371)
        Me.SplitContainerControl1.SplitterPosition = 295
        Me.SplitContainerControl1.TabIndex = 23
        Me.SplitContainerControl1.Text = "SplitContainerControl1"
        '
        'GroupControl1
        '
        Me.GroupControl1.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GroupControl1.Appearance.Options.UseFont = True
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.LabelControl1)
        Me.GroupControl1.Controls.Add(Me.lblBranchName)
        Me.GroupControl1.Controls.Add(Me.lblBranch)
        Me.GroupControl1.Controls.Add(Me.ctxtBranch)
        Me.GroupControl1.Location = New System.Drawing.Point(3, 2)
        Me.GroupControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(152, 82)
        Me.GroupControl1.TabIndex = 28
        Me.GroupControl1.Text = "Branch Details"
        '
        'LabelControl1
        '
        Me.LabelControl1.LineVisible = True
        Me.LabelControl1.Location = New System.Drawing.Point(4, 53)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(35, 14)
        Me.LabelControl1.StyleController = Me.stclabelcontroller
        Me.LabelControl1.TabIndex = 3
        Me.LabelControl1.Text = "Name"
        '
        'lblBranchName
        '
        Me.lblBranchName.LineVisible = True
        Me.lblBranchName.Location = New System.Drawing.Point(48, 54)
        Me.lblBranchName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblBranchName.Name = "lblBranchName"
        Me.lblBranchName.Size = New System.Drawing.Size(0, 14)
        Me.lblBranchName.StyleController = Me.stclabelcontroller
        Me.lblBranchName.TabIndex = 2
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
        Me.ntxtQuantity.Location = New System.Drawing.Point(198, 53)
        Me.ntxtQuantity.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ntxtQuantity.MenuManager = Me.brmainmenu
        Me.ntxtQuantity.Name = "ntxtQuantity"
        Me.ntxtQuantity.Size = New System.Drawing.Size(69, 20)
        Me.ntxtQuantity.StyleController = Me.stctextcontroller
        Me.ntxtQuantity.TabIndex = 5
        '
        'lecourieredit
        '
        Me.lecourieredit.Location = New System.Drawing.Point(61, 27)
        Me.lecourieredit.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lecourieredit.MenuManager = Me.brmainmenu
        Me.lecourieredit.Name = "lecourieredit"
        Me.lecourieredit.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lecourieredit.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ID", "ID", 10, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NAME", "NAME")})
        Me.lecourieredit.Properties.DisplayMember = "NAME"
        Me.lecourieredit.Properties.NullText = ""
        Me.lecourieredit.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.lecourieredit.Size = New System.Drawing.Size(103, 20)
        Me.lecourieredit.StyleController = Me.stctextcontroller
        Me.lecourieredit.TabIndex = 2
        '
        'lblcourier
        '
        Me.lblcourier.Location = New System.Drawing.Point(4, 30)
        Me.lblcourier.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblcourier.Name = "lblcourier"
        Me.lblcourier.Size = New System.Drawing.Size(45, 14)
        Me.lblcourier.StyleController = Me.stclabelcontroller
        Me.lblcourier.TabIndex = 4
        Me.lblcourier.Text = "Courier"
        '
        'cmbIOFlag
        '
        Me.cmbIOFlag.Location = New System.Drawing.Point(198, 27)
        Me.cmbIOFlag.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbIOFlag.MenuManager = Me.brmainmenu
        Me.cmbIOFlag.Name = "cmbIOFlag"
        Me.cmbIOFlag.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbIOFlag.Properties.Items.AddRange(New Object() {"I", "O"})
        Me.cmbIOFlag.Size = New System.Drawing.Size(69, 20)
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
        Me.lblqty.Text = "Qty"
        '
        'lblFlag
        '
        Me.lblFlag.Location = New System.Drawing.Point(169, 30)
        Me.lblFlag.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblFlag.Name = "lblFlag"
        Me.lblFlag.Size = New System.Drawing.Size(25, 14)
        Me.lblFlag.StyleController = Me.stclabelcontroller
        Me.lblFlag.TabIndex = 0
        Me.lblFlag.Text = "Date"
        '
        'lblrefno
        '
        Me.lblrefno.Location = New System.Drawing.Point(4, 56)
        Me.lblrefno.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lblrefno.Name = "lblrefno"
        Me.lblrefno.Size = New System.Drawing.Size(45, 14)
        Me.lblrefno.StyleController = Me.stclabelcontroller
        Me.lblrefno.TabIndex = 2
        Me.lblrefno.Text = "Ref. No."
        '
        'ctxtrefcode
        '
        Me.ctxtrefcode.Location = New System.Drawing.Point(61, 53)
        Me.ctxtrefcode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtrefcode.MenuManager = Me.brmainmenu
        Me.ctxtrefcode.Name = "ctxtrefcode"
        Me.ctxtrefcode.Size = New System.Drawing.Size(103, 20)
        Me.ctxtrefcode.StyleController = Me.stctextcontroller
        Me.ctxtrefcode.TabIndex = 4
        '
        'GroupControl13
        '
        Me.GroupControl13.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl13.AppearanceCaption.Options.UseFont = True
        Me.GroupControl13.Controls.Add(Me.stbarHelp)
        Me.GroupControl13.Controls.Add(Me.mnudate)
        Me.GroupControl13.Controls.Add(Me.LabelControl18)
        Me.GroupControl13.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupControl13.Location = New System.Drawing.Point(0, 47)
        Me.GroupControl13.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupControl13.Name = "GroupControl13"
        Me.GroupControl13.ShowCaption = False
        Me.GroupControl13.Size = New System.Drawing.Size(898, 24)
        Me.GroupControl13.TabIndex = 33
        Me.GroupControl13.Text = "GroupControl13"
        '
        'stbarHelp
        '
        Me.stbarHelp.Location = New System.Drawing.Point(225, 4)
        Me.stbarHelp.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.stbarHelp.Name = "stbarHelp"
        Me.stbarHelp.Size = New System.Drawing.Size(0, 14)
        Me.stbarHelp.StyleController = Me.stclabelcontroller
        Me.stbarHelp.TabIndex = 5
        '
        'mnudate
        '
        Me.mnudate.Location = New System.Drawing.Point(119, 4)
        Me.mnudate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.mnudate.Name = "mnudate"
        Me.mnudate.Size = New System.Drawing.Size(0, 14)
        Me.mnudate.StyleController = Me.stclabelcontroller
        Me.mnudate.TabIndex = 4
        '
        'LabelControl18
        '
        Me.LabelControl18.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl18.Appearance.Options.UseFont = True
        Me.LabelControl18.Location = New System.Drawing.Point(6, 4)
        Me.LabelControl18.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(83, 11)
        Me.LabelControl18.StyleController = Me.stclabelcontroller
        Me.LabelControl18.TabIndex = 3
        Me.LabelControl18.Text = "Dispatched List"
        '
        'gcdetails
        '
        Me.gcdetails.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gcdetails.AppearanceCaption.Options.UseFont = True
        Me.gcdetails.AppearanceCaption.Options.UseTextOptions = True
        Me.gcdetails.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.gcdetails.Controls.Add(Me.GroupControl2)
        Me.gcdetails.Controls.Add(Me.GroupControl5)
        Me.gcdetails.Controls.Add(Me.cmdAddnew)
        Me.gcdetails.Controls.Add(Me.cmdrefresh)
        Me.gcdetails.Controls.Add(Me.cmdAccept)
        Me.gcdetails.Location = New System.Drawing.Point(0, 0)
        Me.gcdetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.gcdetails.Name = "gcdetails"
        Me.gcdetails.Size = New System.Drawing.Size(743, 186)
        Me.gcdetails.TabIndex = 14
        '
        'GroupControl2
        '
        Me.GroupControl2.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl2.Appearance.Options.UseFont = True
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.GroupControl2.Controls.Add(Me.LabelControl3)
        Me.GroupControl2.Controls.Add(Me.grConCourierDetails)
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl2.Location = New System.Drawing.Point(154, 20)
        Me.GroupControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.ShowCaption = False
        Me.GroupControl2.Size = New System.Drawing.Size(587, 164)
        Me.GroupControl2.TabIndex = 31
        Me.GroupControl2.Text = "Branch Details"
        '
        'LabelControl3
        '
        Me.LabelControl3.LineVisible = True
        Me.LabelControl3.Location = New System.Drawing.Point(48, 52)
        Me.LabelControl3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(0, 14)
        Me.LabelControl3.StyleController = Me.stclabelcontroller
        Me.LabelControl3.TabIndex = 2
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
        Me.grConCourierDetails.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.Repository, Me.RepositoryTxtRem, Me.RepositoryItemFontEdit1, Me.RepositorytxtRemarks})
        Me.grConCourierDetails.Size = New System.Drawing.Size(583, 160)
        Me.grConCourierDetails.TabIndex = 13
        Me.grConCourierDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwcourierDetails})
        '
        'grvwcourierDetails
        '
        Me.grvwcourierDetails.Appearance.Row.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grvwcourierDetails.Appearance.Row.Options.UseFont = True
        Me.grvwcourierDetails.Appearance.Row.Options.UseTextOptions = True
        Me.grvwcourierDetails.Appearance.Row.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.grvwcourierDetails.ColumnPanelRowHeight = 30
        Me.grvwcourierDetails.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn18, Me.GridColumn19, Me.GridColumn20, Me.GridColumn21, Me.GridColumn22, Me.GridColumn23, Me.GridColumn24})
        Me.grvwcourierDetails.GridControl = Me.grConCourierDetails
        Me.grvwcourierDetails.Name = "grvwcourierDetails"
        Me.grvwcourierDetails.OptionsSelection.MultiSelect = True
        Me.grvwcourierDetails.OptionsView.ShowAutoFilterRow = True
        Me.grvwcourierDetails.OptionsView.ShowGroupPanel = False
        Me.grvwcourierDetails.ViewCaption = "Courier details"
        '
        'GridColumn18
        '
        Me.GridColumn18.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn18.AppearanceCell.Options.UseFont = True
        Me.GridColumn18.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn18.AppearanceHeader.Options.UseFont = True
        Me.GridColumn18.Caption = "Add New"
        Me.GridColumn18.FieldName = "Add New"
        Me.GridColumn18.Name = "DATE"
        Me.GridColumn18.Visible = True
        Me.GridColumn18.VisibleIndex = 0
        '
        'GridColumn19
        '
        Me.GridColumn19.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn19.AppearanceCell.Options.UseFont = True
        Me.GridColumn19.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn19.AppearanceHeader.Options.UseFont = True
        Me.GridColumn19.Caption = "ID"
        Me.GridColumn19.FieldName = "ID"
        Me.GridColumn19.Name = "ID"
        Me.GridColumn19.Visible = True
        Me.GridColumn19.VisibleIndex = 1
        '
        'GridColumn20
        '
        Me.GridColumn20.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn20.AppearanceCell.Options.UseFont = True
        Me.GridColumn20.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn20.AppearanceHeader.Options.UseFont = True
        Me.GridColumn20.Caption = "Name"
        Me.GridColumn20.FieldName = "Name"
        Me.GridColumn20.Name = "NAME"
        Me.GridColumn20.Visible = True
        Me.GridColumn20.VisibleIndex = 2
        '
        'GridColumn21
        '
        Me.GridColumn21.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn21.AppearanceCell.Options.UseFont = True
        Me.GridColumn21.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn21.AppearanceHeader.Options.UseFont = True
        Me.GridColumn21.Caption = "StationType"
        Me.GridColumn21.FieldName = "StationType"
        Me.GridColumn21.Name = "IOFLAG"
        Me.GridColumn21.Visible = True
        Me.GridColumn21.VisibleIndex = 3
        '
        'GridColumn22
        '
        Me.GridColumn22.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn22.AppearanceCell.Options.UseFont = True
        Me.GridColumn22.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn22.AppearanceHeader.Options.UseFont = True
        Me.GridColumn22.Caption = "QUANTITY"
        Me.GridColumn22.FieldName = "QUANTITY"
        Me.GridColumn22.Name = "QUANTITY"
        Me.GridColumn22.Visible = True
        Me.GridColumn22.VisibleIndex = 4
        '
        'GridColumn23
        '
        Me.GridColumn23.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn23.AppearanceCell.Options.UseFont = True
        Me.GridColumn23.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn23.AppearanceHeader.Options.UseFont = True
        Me.GridColumn23.Caption = "REMARKS"
        Me.GridColumn23.ColumnEdit = Me.Repository
        Me.GridColumn23.FieldName = "REMARKS"
        Me.GridColumn23.Name = "REMARKS"
        Me.GridColumn23.Visible = True
        Me.GridColumn23.VisibleIndex = 6
        '
        'Repository
        '
        Me.Repository.AutoHeight = False
        Me.Repository.Name = "Repository"
        '
        'GridColumn24
        '
        Me.GridColumn24.AppearanceCell.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn24.AppearanceCell.Options.UseFont = True
        Me.GridColumn24.AppearanceHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn24.AppearanceHeader.Options.UseFont = True
        Me.GridColumn24.Caption = "DOCTYPE"
        Me.GridColumn24.FieldName = "DOCTYPE"
        Me.GridColumn24.Name = "DOCTYPE"
        Me.GridColumn24.Visible = True
        Me.GridColumn24.VisibleIndex = 5
        '
        'RepositoryTxtRem
        '
        Me.RepositoryTxtRem.AutoHeight = False
        Me.RepositoryTxtRem.Name = "RepositoryTxtRem"
        '
        'RepositoryItemFontEdit1
        '
        Me.RepositoryItemFontEdit1.AutoHeight = False
        Me.RepositoryItemFontEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemFontEdit1.Name = "RepositoryItemFontEdit1"
        '
        'RepositorytxtRemarks
        '
        Me.RepositorytxtRemarks.AutoHeight = False
        Me.RepositorytxtRemarks.Name = "RepositorytxtRemarks"
        '
        'GroupControl5
        '
        Me.GroupControl5.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl5.Appearance.Options.UseFont = True
        Me.GroupControl5.AppearanceCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl5.AppearanceCaption.Options.UseFont = True
        Me.GroupControl5.Controls.Add(Me.LabelControl4)
        Me.GroupControl5.Controls.Add(Me.grConDate)
        Me.GroupControl5.Dock = System.Windows.Forms.DockStyle.Left
        Me.GroupControl5.Location = New System.Drawing.Point(2, 20)
        Me.GroupControl5.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupControl5.Name = "GroupControl5"
        Me.GroupControl5.ShowCaption = False
        Me.GroupControl5.Size = New System.Drawing.Size(152, 164)
        Me.GroupControl5.TabIndex = 30
        Me.GroupControl5.Text = "Branch Details"
        '
        'LabelControl4
        '
        Me.LabelControl4.LineVisible = True
        Me.LabelControl4.Location = New System.Drawing.Point(48, 52)
        Me.LabelControl4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(0, 14)
        Me.LabelControl4.StyleController = Me.stclabelcontroller
        Me.LabelControl4.TabIndex = 2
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
        Me.grConDate.Size = New System.Drawing.Size(148, 160)
        Me.grConDate.TabIndex = 16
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
        Me.grvwDate.ViewCaption = "Courier details"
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
        Me.cmdAddnew.Size = New System.Drawing.Size(65, 18)
        Me.cmdAddnew.StyleController = Me.stclabelcontroller
        Me.cmdAddnew.TabIndex = 15
        Me.cmdAddnew.Text = "Add New"
        '
        'cmdrefresh
        '
        Me.cmdrefresh.Appearance.ForeColor = System.Drawing.Color.Black
        Me.cmdrefresh.Appearance.Options.UseForeColor = True
        Me.cmdrefresh.ImageOptions.ImageIndex = 4
        Me.cmdrefresh.ImageOptions.ImageList = Me.imgCourierMaster
        Me.cmdrefresh.Location = New System.Drawing.Point(529, 1)
        Me.cmdrefresh.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmdrefresh.Name = "cmdrefresh"
        Me.cmdrefresh.Size = New System.Drawing.Size(65, 18)
        Me.cmdrefresh.StyleController = Me.stclabelcontroller
        Me.cmdrefresh.TabIndex = 14
        Me.cmdrefresh.Text = "Clear"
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
        Me.cmdAccept.Size = New System.Drawing.Size(58, 18)
        Me.cmdAccept.StyleController = Me.stclabelcontroller
        Me.cmdAccept.TabIndex = 12
        Me.cmdAccept.Text = "Save"
        '
        'frmFormTrackerDispatched
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(898, 400)
        Me.Controls.Add(Me.SplitContainerControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(1000, 1000)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MaximizeBox = False
        Me.Name = "frmFormTrackerDispatched"
        Me.Text = "Form Tracker"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.brmainmenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgCourierMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBranch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stctextcontroller, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stclabelcontroller, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl4.ResumeLayout(False)
        Me.GroupControl4.PerformLayout()
        CType(Me.ctxtOperator.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtDocType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtRecgivDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtRecgivDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConSelectedCourier, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwSelectedCourier, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepoTxtRemarks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainerControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerControl1.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        Me.GroupControl3.PerformLayout()
        CType(Me.ntxtQuantity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lecourieredit.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbIOFlag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtrefcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl13.ResumeLayout(False)
        Me.GroupControl13.PerformLayout()
        CType(Me.gcdetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcdetails.ResumeLayout(False)
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.grConCourierDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwcourierDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repository, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryTxtRem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemFontEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositorytxtRemarks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl5.ResumeLayout(False)
        Me.GroupControl5.PerformLayout()
        CType(Me.grConDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwDate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
