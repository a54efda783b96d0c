<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmldBranchCtclLimit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmldBranchCtclLimit))
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.ctxtcreditnetavailmargin = New DevExpress.XtraEditors.TextEdit()
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ctxtcreditupto = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtdebinetavailmargin = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtdebitupto = New DevExpress.XtraEditors.TextEdit()
        Me.grConFirm = New DevExpress.XtraGrid.GridControl()
        Me.grvwFirmDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grConbranchctcl = New DevExpress.XtraGrid.GridControl()
        Me.grvwbranchctcllimit = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.lebranchcode = New DevExpress.XtraEditors.LookUpEdit()
        Me.leproductctode = New DevExpress.XtraEditors.LookUpEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lblproductcode = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblbranch = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lbldebitupto = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lbldebitnetavailmargin = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lblcreditupto = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblcreditnetavailmargin = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.imgcollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.ctxtcreditnetavailmargin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtcreditupto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtdebinetavailmargin.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtdebitupto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConFirm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwFirmDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConbranchctcl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwbranchctcllimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lebranchcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leproductctode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblproductcode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblbranch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbldebitupto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lbldebitnetavailmargin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblcreditupto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblcreditnetavailmargin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgcollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Appearance.DisabledLayoutItem.ForeColor = System.Drawing.Color.Black
        Me.LayoutControl1.Appearance.DisabledLayoutItem.Options.UseForeColor = True
        Me.LayoutControl1.Controls.Add(Me.ctxtcreditnetavailmargin)
        Me.LayoutControl1.Controls.Add(Me.ctxtcreditupto)
        Me.LayoutControl1.Controls.Add(Me.ctxtdebinetavailmargin)
        Me.LayoutControl1.Controls.Add(Me.ctxtdebitupto)
        Me.LayoutControl1.Controls.Add(Me.grConFirm)
        Me.LayoutControl1.Controls.Add(Me.grConbranchctcl)
        Me.LayoutControl1.Controls.Add(Me.lebranchcode)
        Me.LayoutControl1.Controls.Add(Me.leproductctode)
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 35)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(528, 206, 250, 350)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(838, 330)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'ctxtcreditnetavailmargin
        '
        Me.ctxtcreditnetavailmargin.Location = New System.Drawing.Point(485, 132)
        Me.ctxtcreditnetavailmargin.MenuManager = Me.brMainMenu
        Me.ctxtcreditnetavailmargin.Name = "ctxtcreditnetavailmargin"
        Me.ctxtcreditnetavailmargin.Properties.MaxLength = 12
        Me.ctxtcreditnetavailmargin.Properties.Tag = "!@#$%^&*()abcdefghijklmnopqrstuvwxyz"
        Me.ctxtcreditnetavailmargin.Size = New System.Drawing.Size(139, 24)
        Me.ctxtcreditnetavailmargin.StyleController = Me.stccTextController
        Me.ctxtcreditnetavailmargin.TabIndex = 5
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
        Me.Bar1.BarName = "Custom 3"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.Text = "Custom 3"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Size = New System.Drawing.Size(825, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 372)
        Me.barDockControlBottom.Size = New System.Drawing.Size(825, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 343)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(825, 29)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 343)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "add_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(1, "edit_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "delete_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(3, "saveall_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(4, "findcustomers_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(5, "viewonweb_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(6, "cancel_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("print_16x16.png", "images/print/print_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/print/print_16x16.png"), 7)
        Me.ImageCollectionNew.Images.SetKeyName(7, "print_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(8, "sendxls_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("refresh_16x16.png", "images/actions/refresh_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/refresh_16x16.png"), 9)
        Me.ImageCollectionNew.Images.SetKeyName(9, "refresh_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("publish_16x16.png", "images/miscellaneous/publish_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/miscellaneous/publish_16x16.png"), 10)
        Me.ImageCollectionNew.Images.SetKeyName(10, "publish_16x16.png")
        '
        'ctxtcreditupto
        '
        Me.ctxtcreditupto.Location = New System.Drawing.Point(485, 104)
        Me.ctxtcreditupto.MenuManager = Me.brMainMenu
        Me.ctxtcreditupto.Name = "ctxtcreditupto"
        Me.ctxtcreditupto.Properties.MaxLength = 7
        Me.ctxtcreditupto.Properties.Tag = "!@#$%^&*()abcdefghijklmnopqrstuvwxyz"
        Me.ctxtcreditupto.Size = New System.Drawing.Size(139, 24)
        Me.ctxtcreditupto.StyleController = Me.stccTextController
        Me.ctxtcreditupto.TabIndex = 4
        '
        'ctxtdebinetavailmargin
        '
        Me.ctxtdebinetavailmargin.Location = New System.Drawing.Point(170, 132)
        Me.ctxtdebinetavailmargin.MenuManager = Me.brMainMenu
        Me.ctxtdebinetavailmargin.Name = "ctxtdebinetavailmargin"
        Me.ctxtdebinetavailmargin.Properties.MaxLength = 12
        Me.ctxtdebinetavailmargin.Properties.Tag = "!@#$%^&*()abcdefghijklmnopqrstuvwxyz"
        Me.ctxtdebinetavailmargin.Size = New System.Drawing.Size(141, 24)
        Me.ctxtdebinetavailmargin.StyleController = Me.stccTextController
        Me.ctxtdebinetavailmargin.TabIndex = 3
        '
        'ctxtdebitupto
        '
        Me.ctxtdebitupto.Location = New System.Drawing.Point(170, 104)
        Me.ctxtdebitupto.MenuManager = Me.brMainMenu
        Me.ctxtdebitupto.Name = "ctxtdebitupto"
        Me.ctxtdebitupto.Properties.MaxLength = 7
        Me.ctxtdebitupto.Properties.Tag = "!@#$%^&*()abcdefghijklmnopqrstuvwxyz"
        Me.ctxtdebitupto.Size = New System.Drawing.Size(141, 24)
        Me.ctxtdebitupto.StyleController = Me.stccTextController
        Me.ctxtdebitupto.TabIndex = 2
        '
        'grConFirm
        '
        Me.grConFirm.Location = New System.Drawing.Point(640, 33)
        Me.grConFirm.MainView = Me.grvwFirmDetails
        Me.grConFirm.MenuManager = Me.brMainMenu
        Me.grConFirm.Name = "grConFirm"
        Me.grConFirm.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemCheckEdit1})
        Me.grConFirm.Size = New System.Drawing.Size(186, 135)
        Me.grConFirm.TabIndex = 10
        Me.grConFirm.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwFirmDetails})
        '
        'grvwFirmDetails
        '
        Me.grvwFirmDetails.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn3})
        Me.grvwFirmDetails.GridControl = Me.grConFirm
        Me.grvwFirmDetails.Name = "grvwFirmDetails"
        Me.grvwFirmDetails.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grvwFirmDetails.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grvwFirmDetails.OptionsBehavior.Editable = False
        Me.grvwFirmDetails.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grvwFirmDetails.OptionsView.ShowGroupPanel = False
        '
        'GridColumn1
        '
        Me.GridColumn1.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn1.AppearanceCell.Options.UseFont = True
        Me.GridColumn1.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn1.AppearanceHeader.Options.UseFont = True
        Me.GridColumn1.Caption = "Sel"
        Me.GridColumn1.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.GridColumn1.FieldName = "SEL"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 60
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Caption = "Check"
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        '
        'GridColumn2
        '
        Me.GridColumn2.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn2.AppearanceCell.Options.UseFont = True
        Me.GridColumn2.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn2.AppearanceHeader.Options.UseFont = True
        Me.GridColumn2.Caption = "Firm Number"
        Me.GridColumn2.FieldName = "CFIRMNUMBER"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 130
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn3.AppearanceCell.Options.UseFont = True
        Me.GridColumn3.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn3.AppearanceHeader.Options.UseFont = True
        Me.GridColumn3.Caption = "Csel"
        Me.GridColumn3.FieldName = "CSEL"
        Me.GridColumn3.Name = "GridColumn3"
        '
        'grConbranchctcl
        '
        Me.grConbranchctcl.Location = New System.Drawing.Point(12, 203)
        Me.grConbranchctcl.MainView = Me.grvwbranchctcllimit
        Me.grConbranchctcl.MenuManager = Me.brMainMenu
        Me.grConbranchctcl.Name = "grConbranchctcl"
        Me.grConbranchctcl.Size = New System.Drawing.Size(814, 115)
        Me.grConbranchctcl.TabIndex = 9
        Me.grConbranchctcl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwbranchctcllimit})
        '
        'grvwbranchctcllimit
        '
        Me.grvwbranchctcllimit.GridControl = Me.grConbranchctcl
        Me.grvwbranchctcllimit.Name = "grvwbranchctcllimit"
        Me.grvwbranchctcllimit.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grvwbranchctcllimit.OptionsBehavior.AllowDeleteRows = DevExpress.Utils.DefaultBoolean.[False]
        Me.grvwbranchctcllimit.OptionsBehavior.Editable = False
        Me.grvwbranchctcllimit.OptionsBehavior.ReadOnly = True
        Me.grvwbranchctcllimit.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grvwbranchctcllimit.OptionsView.ShowGroupPanel = False
        '
        'lebranchcode
        '
        Me.lebranchcode.Location = New System.Drawing.Point(171, 12)
        Me.lebranchcode.MenuManager = Me.brMainMenu
        Me.lebranchcode.Name = "lebranchcode"
        Me.lebranchcode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lebranchcode.Properties.Appearance.Options.UseFont = True
        Me.lebranchcode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lebranchcode.Properties.NullText = ""
        Me.lebranchcode.Size = New System.Drawing.Size(152, 24)
        Me.lebranchcode.StyleController = Me.stccTextController
        Me.lebranchcode.TabIndex = 0
        '
        'leproductctode
        '
        Me.leproductctode.Location = New System.Drawing.Point(171, 40)
        Me.leproductctode.MenuManager = Me.brMainMenu
        Me.leproductctode.Name = "leproductctode"
        Me.leproductctode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leproductctode.Properties.NullText = ""
        Me.leproductctode.Size = New System.Drawing.Size(152, 24)
        Me.leproductctode.StyleController = Me.stccTextController
        Me.leproductctode.TabIndex = 1
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceGroup.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup1.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup1.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lblproductcode, Me.lblbranch, Me.LayoutControlItem2, Me.LayoutControlItem5, Me.EmptySpaceItem3, Me.LayoutControlGroup2, Me.LayoutControlGroup3, Me.EmptySpaceItem2})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(838, 330)
        Me.LayoutControlGroup1.Text = "Root"
        Me.LayoutControlGroup1.TextVisible = False
        '
        'lblproductcode
        '
        Me.lblproductcode.Control = Me.leproductctode
        Me.lblproductcode.CustomizationFormText = "Product Code"
        Me.lblproductcode.Location = New System.Drawing.Point(0, 28)
        Me.lblproductcode.Name = "lblproductcode"
        Me.lblproductcode.Size = New System.Drawing.Size(315, 28)
        Me.lblproductcode.Text = "Product Code"
        Me.lblproductcode.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.lblproductcode.TextSize = New System.Drawing.Size(85, 18)
        Me.lblproductcode.TextToControlDistance = 74
        '
        'lblbranch
        '
        Me.lblbranch.Control = Me.lebranchcode
        Me.lblbranch.CustomizationFormText = "Branch Code"
        Me.lblbranch.Location = New System.Drawing.Point(0, 0)
        Me.lblbranch.Name = "lblbranch"
        Me.lblbranch.Size = New System.Drawing.Size(315, 28)
        Me.lblbranch.Text = "Branch Code"
        Me.lblbranch.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.AutoSize
        Me.lblbranch.TextSize = New System.Drawing.Size(84, 18)
        Me.lblbranch.TextToControlDistance = 75
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.grConbranchctcl
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 170)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(818, 140)
        Me.LayoutControlItem2.Text = "Branch Ctcl Details"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(143, 18)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.grConFirm
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(628, 0)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(190, 160)
        Me.LayoutControlItem5.Text = "Firm Details"
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(143, 18)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 160)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(818, 10)
        Me.EmptySpaceItem3.Text = "EmptySpaceItem3"
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "Debit"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lbldebitupto, Me.lbldebitnetavailmargin})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 56)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(315, 104)
        Me.LayoutControlGroup2.Text = "Debit"
        '
        'lbldebitupto
        '
        Me.lbldebitupto.Control = Me.ctxtdebitupto
        Me.lbldebitupto.CustomizationFormText = "Up To"
        Me.lbldebitupto.Location = New System.Drawing.Point(0, 0)
        Me.lbldebitupto.Name = "lbldebitupto"
        Me.lbldebitupto.Size = New System.Drawing.Size(291, 28)
        Me.lbldebitupto.Text = "UP To"
        Me.lbldebitupto.TextSize = New System.Drawing.Size(143, 18)
        '
        'lbldebitnetavailmargin
        '
        Me.lbldebitnetavailmargin.Control = Me.ctxtdebinetavailmargin
        Me.lbldebitnetavailmargin.CustomizationFormText = "Net Availaible Margin"
        Me.lbldebitnetavailmargin.Location = New System.Drawing.Point(0, 28)
        Me.lbldebitnetavailmargin.Name = "lbldebitnetavailmargin"
        Me.lbldebitnetavailmargin.Size = New System.Drawing.Size(291, 28)
        Me.lbldebitnetavailmargin.Text = "Net Availaible Margin"
        Me.lbldebitnetavailmargin.TextSize = New System.Drawing.Size(143, 18)
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.CustomizationFormText = "Credit"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lblcreditupto, Me.lblcreditnetavailmargin})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(315, 56)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(313, 104)
        Me.LayoutControlGroup3.Text = "Credit"
        '
        'lblcreditupto
        '
        Me.lblcreditupto.Control = Me.ctxtcreditupto
        Me.lblcreditupto.CustomizationFormText = "Up To"
        Me.lblcreditupto.Location = New System.Drawing.Point(0, 0)
        Me.lblcreditupto.Name = "lblcreditupto"
        Me.lblcreditupto.Size = New System.Drawing.Size(289, 28)
        Me.lblcreditupto.Text = "Up To"
        Me.lblcreditupto.TextSize = New System.Drawing.Size(143, 18)
        '
        'lblcreditnetavailmargin
        '
        Me.lblcreditnetavailmargin.Control = Me.ctxtcreditnetavailmargin
        Me.lblcreditnetavailmargin.CustomizationFormText = "Net Availaible Margin"
        Me.lblcreditnetavailmargin.Location = New System.Drawing.Point(0, 28)
        Me.lblcreditnetavailmargin.Name = "lblcreditnetavailmargin"
        Me.lblcreditnetavailmargin.Size = New System.Drawing.Size(289, 28)
        Me.lblcreditnetavailmargin.Text = "Net Availaible Margin"
        Me.lblcreditnetavailmargin.TextSize = New System.Drawing.Size(143, 18)
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.CustomizationFormText = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(315, 0)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(313, 56)
        Me.EmptySpaceItem2.Text = "EmptySpaceItem2"
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        '
        'imgcollection
        '
        Me.imgcollection.ImageStream = CType(resources.GetObject("imgcollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgcollection.Images.SetKeyName(0, "ADD.png")
        Me.imgcollection.Images.SetKeyName(1, "EDIT.png")
        Me.imgcollection.Images.SetKeyName(2, "DELETE.png")
        Me.imgcollection.Images.SetKeyName(3, "SAVE.png")
        Me.imgcollection.Images.SetKeyName(4, "SEARCH.png")
        Me.imgcollection.Images.SetKeyName(5, "LD_Browse.png")
        Me.imgcollection.Images.SetKeyName(6, "NEW EXIT 24-1.png")
        Me.imgcollection.Images.SetKeyName(7, "PRINTER.png")
        Me.imgcollection.Images.SetKeyName(8, "LD_EXCEL.png")
        Me.imgcollection.Images.SetKeyName(9, "REFRESH.png")
        Me.imgcollection.Images.SetKeyName(10, "Browse_Small.png")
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
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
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
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem3.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 52)
        Me.LayoutControlItem3.MinSize = New System.Drawing.Size(149, 46)
        Me.LayoutControlItem3.Name = "LayoutControlItem1"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(202, 209)
        Me.LayoutControlItem3.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem3.Text = ChrW(&H200F) & "Firm Details"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(145, 19)
        Me.LayoutControlItem3.TextToControlDistance = 5
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem4.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem1"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 52)
        Me.LayoutControlItem4.MinSize = New System.Drawing.Size(149, 46)
        Me.LayoutControlItem4.Name = "LayoutControlItem1"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(202, 209)
        Me.LayoutControlItem4.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem4.Text = ChrW(&H200F) & "Firm Details"
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(145, 19)
        Me.LayoutControlItem4.TextToControlDistance = 5
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.leproductctode
        Me.LayoutControlItem6.CustomizationFormText = "Book Type"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 26)
        Me.LayoutControlItem6.Name = "lblbooktype"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(282, 26)
        Me.LayoutControlItem6.Text = "Book Type"
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(152, 18)
        Me.LayoutControlItem6.TextToControlDistance = 5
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
        Me.DNFillDisplay.Location = New System.Drawing.Point(582, 2)
        Me.DNFillDisplay.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(182, 25)
        Me.DNFillDisplay.StyleController = Me.stccTextController
        Me.DNFillDisplay.TabIndex = 236
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.Center
        Me.DNFillDisplay.TextStringFormat = "{0}/{1}"
        '
        'FrmldBranchCtclLimit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(825, 372)
        Me.Controls.Add(Me.DNFillDisplay)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "FrmldBranchCtclLimit"
        Me.Text = "Branch Ctcl Limit"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.ctxtcreditnetavailmargin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtcreditupto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtdebinetavailmargin.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtdebitupto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConFirm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwFirmDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConbranchctcl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwbranchctcllimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lebranchcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leproductctode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblproductcode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblbranch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbldebitupto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lbldebitnetavailmargin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblcreditupto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblcreditnetavailmargin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgcollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents EmptySpaceItem3 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents LayoutControl1 As DevExpress.XtraLayout.LayoutControl
    Friend WithEvents ctxtcreditnetavailmargin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents brMainMenu As DevExpress.XtraBars.BarManager
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents ImageCollectionNew As DevExpress.Utils.ImageCollection
    Friend WithEvents ctxtcreditupto As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtdebinetavailmargin As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtdebitupto As DevExpress.XtraEditors.TextEdit
    Friend WithEvents grConFirm As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwFirmDetails As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemCheckEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grConbranchctcl As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwbranchctcllimit As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents lebranchcode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents leproductctode As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LayoutControlGroup1 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblproductcode As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblbranch As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem2 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem5 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup2 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lbldebitupto As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lbldebitnetavailmargin As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlGroup3 As DevExpress.XtraLayout.LayoutControlGroup
    Friend WithEvents lblcreditupto As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents lblcreditnetavailmargin As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents EmptySpaceItem2 As DevExpress.XtraLayout.EmptySpaceItem
    Friend WithEvents imgcollection As DevExpress.Utils.ImageCollection
    Friend WithEvents stccTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents stccLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents LayoutControlItem3 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem4 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents LayoutControlItem6 As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents DNFillDisplay As DevExpress.XtraEditors.DataNavigator
End Class
