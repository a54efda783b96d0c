Partial Class frmldNbfcPoaslipbook
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmldNbfcPoaslipbook))
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.BarMainMenu = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.Imagecollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.StyleController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.ctxtEntriesAllowed = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtEndCheque = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtStartCheque = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtBookNo = New DevExpress.XtraEditors.TextEdit()
        Me.leDepository = New DevExpress.XtraEditors.LookUpEdit()
        Me.dnFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.grConBookDetails = New DevExpress.XtraGrid.GridControl()
        Me.grvwBookDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ctxtClientName = New DevExpress.XtraEditors.TextEdit()
        Me.ccboFirmnumber = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.grConFirmDetail = New DevExpress.XtraGrid.GridControl()
        Me.grvwFirmDetail = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ctxtClientCode = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lblFirmordp = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layoutctrlHolidayMarket = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Imagecollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.ctxtEntriesAllowed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtEndCheque.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtStartCheque.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtBookNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leDepository.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConBookDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwBookDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtClientName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ccboFirmnumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConFirmDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwFirmDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtClientCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblFirmordp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutctrlHolidayMarket, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'brMainMenu
        '
        Me.brMainMenu.AllowCustomization = False
        Me.brMainMenu.AllowQuickCustomization = False
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.BarMainMenu})
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Images = Me.ImageCollectionNew
        '
        'BarMainMenu
        '
        Me.BarMainMenu.BarAppearance.Normal.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarMainMenu.BarAppearance.Normal.Options.UseFont = True
        Me.BarMainMenu.BarName = "Main menu"
        Me.BarMainMenu.DockCol = 0
        Me.BarMainMenu.DockRow = 0
        Me.BarMainMenu.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.BarMainMenu.OptionsBar.AllowQuickCustomization = False
        Me.BarMainMenu.OptionsBar.DrawDragBorder = False
        Me.BarMainMenu.OptionsBar.RotateWhenVertical = False
        Me.BarMainMenu.OptionsBar.UseWholeRow = True
        Me.BarMainMenu.Text = "Main menu"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlTop.Size = New System.Drawing.Size(607, 31)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 401)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(607, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 31)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 370)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(607, 31)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 370)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "HotNews_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(1, "Delete.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "Edit.png")
        Me.ImageCollectionNew.Images.SetKeyName(3, "New.png")
        Me.ImageCollectionNew.Images.SetKeyName(4, "DeleteOblique_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(5, "Help.png")
        Me.ImageCollectionNew.Images.SetKeyName(6, "Attention.png")
        Me.ImageCollectionNew.Images.SetKeyName(7, "PrintingCustom_32x32.png")
        '
        'Imagecollection
        '
        Me.Imagecollection.ImageStream = CType(resources.GetObject("Imagecollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.Imagecollection.Images.SetKeyName(0, "dashboards_16x16.png")
        Me.Imagecollection.Images.SetKeyName(1, "CRMFolderControl.png")
        Me.Imagecollection.Images.SetKeyName(2, "Saturday_16x16.png")
        Me.Imagecollection.Images.SetKeyName(3, "ImportCustomer_32x32.png")
        Me.Imagecollection.Images.SetKeyName(4, "DeleteOblique_16x16.png")
        Me.Imagecollection.Images.SetKeyName(5, "Print.png")
        Me.Imagecollection.Images.SetKeyName(6, "Save.png")
        Me.Imagecollection.Images.SetKeyName(7, "Refresh.png")
        Me.Imagecollection.Images.SetKeyName(8, "Delete.png")
        '
        'StyleController
        '
        Me.StyleController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!)
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceFocused.Options.UseBackColor = True
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup2.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup2.GroupBordersVisible = False
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(683, 444)
        Me.LayoutControlGroup2.TextVisible = False
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Appearance.ControlDisabled.ForeColor = System.Drawing.Color.Black
        Me.LayoutControl1.Appearance.ControlDisabled.Options.UseForeColor = True
        Me.LayoutControl1.Appearance.DisabledLayoutItem.ForeColor = System.Drawing.Color.Black
        Me.LayoutControl1.Appearance.DisabledLayoutItem.Options.UseForeColor = True
        Me.LayoutControl1.Controls.Add(Me.ctxtEntriesAllowed)
        Me.LayoutControl1.Controls.Add(Me.ctxtEndCheque)
        Me.LayoutControl1.Controls.Add(Me.ctxtStartCheque)
        Me.LayoutControl1.Controls.Add(Me.ctxtBookNo)
        Me.LayoutControl1.Controls.Add(Me.leDepository)
        Me.LayoutControl1.Controls.Add(Me.dnFillDisplay)
        Me.LayoutControl1.Controls.Add(Me.grConBookDetails)
        Me.LayoutControl1.Controls.Add(Me.ctxtClientName)
        Me.LayoutControl1.Controls.Add(Me.ccboFirmnumber)
        Me.LayoutControl1.Controls.Add(Me.grConFirmDetail)
        Me.LayoutControl1.Controls.Add(Me.ctxtClientCode)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 31)
        Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(607, 370)
        Me.LayoutControl1.StyleController = Me.StyleController
        Me.LayoutControl1.TabIndex = 6
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'ctxtEntriesAllowed
        '
        Me.ctxtEntriesAllowed.Location = New System.Drawing.Point(203, 222)
        Me.ctxtEntriesAllowed.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtEntriesAllowed.MenuManager = Me.brMainMenu
        Me.ctxtEntriesAllowed.Name = "ctxtEntriesAllowed"
        Me.ctxtEntriesAllowed.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtEntriesAllowed.Properties.Appearance.Options.UseFont = True
        Me.ctxtEntriesAllowed.Properties.Mask.EditMask = "d"
        Me.ctxtEntriesAllowed.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ctxtEntriesAllowed.Properties.MaxLength = 2
        Me.ctxtEntriesAllowed.Size = New System.Drawing.Size(233, 22)
        Me.ctxtEntriesAllowed.StyleController = Me.LayoutControl1
        Me.ctxtEntriesAllowed.TabIndex = 16
        '
        'ctxtEndCheque
        '
        Me.ctxtEndCheque.Location = New System.Drawing.Point(203, 196)
        Me.ctxtEndCheque.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtEndCheque.MenuManager = Me.brMainMenu
        Me.ctxtEndCheque.Name = "ctxtEndCheque"
        Me.ctxtEndCheque.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtEndCheque.Properties.Appearance.Options.UseFont = True
        Me.ctxtEndCheque.Properties.Mask.EditMask = "d"
        Me.ctxtEndCheque.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ctxtEndCheque.Properties.MaxLength = 10
        Me.ctxtEndCheque.Size = New System.Drawing.Size(233, 22)
        Me.ctxtEndCheque.StyleController = Me.LayoutControl1
        Me.ctxtEndCheque.TabIndex = 15
        '
        'ctxtStartCheque
        '
        Me.ctxtStartCheque.Location = New System.Drawing.Point(203, 170)
        Me.ctxtStartCheque.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtStartCheque.MenuManager = Me.brMainMenu
        Me.ctxtStartCheque.Name = "ctxtStartCheque"
        Me.ctxtStartCheque.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtStartCheque.Properties.Appearance.Options.UseFont = True
        Me.ctxtStartCheque.Properties.Mask.EditMask = "d"
        Me.ctxtStartCheque.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ctxtStartCheque.Properties.MaxLength = 10
        Me.ctxtStartCheque.Size = New System.Drawing.Size(233, 22)
        Me.ctxtStartCheque.StyleController = Me.LayoutControl1
        Me.ctxtStartCheque.TabIndex = 14
        '
        'ctxtBookNo
        '
        Me.ctxtBookNo.Location = New System.Drawing.Point(203, 144)
        Me.ctxtBookNo.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtBookNo.MenuManager = Me.brMainMenu
        Me.ctxtBookNo.Name = "ctxtBookNo"
        Me.ctxtBookNo.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtBookNo.Properties.Appearance.Options.UseFont = True
        Me.ctxtBookNo.Properties.Mask.EditMask = "d"
        Me.ctxtBookNo.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ctxtBookNo.Properties.MaxLength = 10
        Me.ctxtBookNo.Size = New System.Drawing.Size(233, 22)
        Me.ctxtBookNo.StyleController = Me.LayoutControl1
        Me.ctxtBookNo.TabIndex = 13
        '
        'leDepository
        '
        Me.leDepository.Location = New System.Drawing.Point(203, 118)
        Me.leDepository.Margin = New System.Windows.Forms.Padding(2)
        Me.leDepository.MenuManager = Me.brMainMenu
        Me.leDepository.Name = "leDepository"
        Me.leDepository.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leDepository.Properties.Appearance.Options.UseFont = True
        Me.leDepository.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leDepository.Properties.NullText = ""
        Me.leDepository.Size = New System.Drawing.Size(233, 22)
        Me.leDepository.StyleController = Me.LayoutControl1
        Me.leDepository.TabIndex = 12
        '
        'dnFillDisplay
        '
        Me.dnFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.dnFillDisplay.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dnFillDisplay.Appearance.Options.UseBackColor = True
        Me.dnFillDisplay.Appearance.Options.UseFont = True
        Me.dnFillDisplay.Buttons.Append.Visible = False
        Me.dnFillDisplay.Buttons.CancelEdit.Visible = False
        Me.dnFillDisplay.Buttons.EndEdit.Visible = False
        Me.dnFillDisplay.Buttons.NextPage.Visible = False
        Me.dnFillDisplay.Buttons.PrevPage.Visible = False
        Me.dnFillDisplay.Buttons.Remove.Visible = False
        Me.dnFillDisplay.Location = New System.Drawing.Point(404, 337)
        Me.dnFillDisplay.Margin = New System.Windows.Forms.Padding(2)
        Me.dnFillDisplay.Name = "dnFillDisplay"
        Me.dnFillDisplay.Size = New System.Drawing.Size(191, 21)
        Me.dnFillDisplay.StyleController = Me.LayoutControl1
        Me.dnFillDisplay.TabIndex = 10
        Me.dnFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.Center
        '
        'grConBookDetails
        '
        Me.grConBookDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConBookDetails.Location = New System.Drawing.Point(12, 271)
        Me.grConBookDetails.MainView = Me.grvwBookDetails
        Me.grConBookDetails.Margin = New System.Windows.Forms.Padding(2)
        Me.grConBookDetails.MenuManager = Me.brMainMenu
        Me.grConBookDetails.Name = "grConBookDetails"
        Me.grConBookDetails.Size = New System.Drawing.Size(583, 62)
        Me.grConBookDetails.TabIndex = 9
        Me.grConBookDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwBookDetails})
        '
        'grvwBookDetails
        '
        Me.grvwBookDetails.DetailHeight = 272
        Me.grvwBookDetails.GridControl = Me.grConBookDetails
        Me.grvwBookDetails.Name = "grvwBookDetails"
        Me.grvwBookDetails.OptionsView.ShowGroupPanel = False
        Me.grvwBookDetails.OptionsView.ShowIndicator = False
        '
        'ctxtClientName
        '
        Me.ctxtClientName.Location = New System.Drawing.Point(203, 92)
        Me.ctxtClientName.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtClientName.MenuManager = Me.brMainMenu
        Me.ctxtClientName.Name = "ctxtClientName"
        Me.ctxtClientName.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtClientName.Properties.Appearance.Options.UseFont = True
        Me.ctxtClientName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtClientName.Properties.MaxLength = 50
        Me.ctxtClientName.Size = New System.Drawing.Size(233, 22)
        Me.ctxtClientName.StyleController = Me.LayoutControl1
        Me.ctxtClientName.TabIndex = 8
        '
        'ccboFirmnumber
        '
        Me.ccboFirmnumber.Location = New System.Drawing.Point(203, 40)
        Me.ccboFirmnumber.Margin = New System.Windows.Forms.Padding(2)
        Me.ccboFirmnumber.MenuManager = Me.brMainMenu
        Me.ccboFirmnumber.Name = "ccboFirmnumber"
        Me.ccboFirmnumber.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ccboFirmnumber.Properties.Appearance.Options.UseFont = True
        Me.ccboFirmnumber.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ccboFirmnumber.Size = New System.Drawing.Size(233, 22)
        Me.ccboFirmnumber.StyleController = Me.LayoutControl1
        Me.ccboFirmnumber.TabIndex = 4
        '
        'grConFirmDetail
        '
        Me.grConFirmDetail.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConFirmDetail.Location = New System.Drawing.Point(448, 40)
        Me.grConFirmDetail.MainView = Me.grvwFirmDetail
        Me.grConFirmDetail.Margin = New System.Windows.Forms.Padding(2)
        Me.grConFirmDetail.MenuManager = Me.brMainMenu
        Me.grConFirmDetail.Name = "grConFirmDetail"
        Me.grConFirmDetail.Size = New System.Drawing.Size(143, 204)
        Me.grConFirmDetail.TabIndex = 11
        Me.grConFirmDetail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwFirmDetail})
        '
        'grvwFirmDetail
        '
        Me.grvwFirmDetail.DetailHeight = 272
        Me.grvwFirmDetail.GridControl = Me.grConFirmDetail
        Me.grvwFirmDetail.Name = "grvwFirmDetail"
        Me.grvwFirmDetail.OptionsView.ShowGroupPanel = False
        Me.grvwFirmDetail.OptionsView.ShowIndicator = False
        '
        'ctxtClientCode
        '
        Me.ctxtClientCode.Location = New System.Drawing.Point(203, 66)
        Me.ctxtClientCode.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtClientCode.MenuManager = Me.brMainMenu
        Me.ctxtClientCode.Name = "ctxtClientCode"
        Me.ctxtClientCode.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtClientCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtClientCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtClientCode.Properties.MaxLength = 10
        Me.ctxtClientCode.Size = New System.Drawing.Size(233, 22)
        Me.ctxtClientCode.StyleController = Me.LayoutControl1
        Me.ctxtClientCode.TabIndex = 7
        Me.ctxtClientCode.ToolTip = "Client Code should be alphanumeric and should not start with numbers."
        Me.ctxtClientCode.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup2"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup3, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.EmptySpaceItem1, Me.LayoutControlGroup4})
        Me.LayoutControlGroup1.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(607, 370)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup3.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup3.CustomizationFormText = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lblFirmordp, Me.LayoutControlItem4, Me.layoutctrlHolidayMarket, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem9, Me.LayoutControlItem10, Me.LayoutControlItem5})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(1, 1, 2, 2)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(432, 241)
        Me.LayoutControlGroup3.Text = "LayoutControlGroup3"
        '
        'lblFirmordp
        '
        Me.lblFirmordp.Control = Me.ccboFirmnumber
        Me.lblFirmordp.CustomizationFormText = "Firm/ D/P  "
        Me.lblFirmordp.Location = New System.Drawing.Point(0, 0)
        Me.lblFirmordp.Name = "lblFirmordp"
        Me.lblFirmordp.Size = New System.Drawing.Size(424, 26)
        Me.lblFirmordp.Text = " Firm No"
        Me.lblFirmordp.TextSize = New System.Drawing.Size(184, 15)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ctxtClientCode
        Me.LayoutControlItem4.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 26)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(424, 26)
        Me.LayoutControlItem4.Text = "Client Code"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(184, 15)
        '
        'layoutctrlHolidayMarket
        '
        Me.layoutctrlHolidayMarket.Control = Me.leDepository
        Me.layoutctrlHolidayMarket.CustomizationFormText = "Depository  "
        Me.layoutctrlHolidayMarket.Location = New System.Drawing.Point(0, 78)
        Me.layoutctrlHolidayMarket.Name = "layoutctrlHolidayMarket"
        Me.layoutctrlHolidayMarket.Size = New System.Drawing.Size(424, 26)
        Me.layoutctrlHolidayMarket.Text = "Depository"
        Me.layoutctrlHolidayMarket.TextSize = New System.Drawing.Size(184, 15)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ctxtBookNo
        Me.LayoutControlItem2.CustomizationFormText = "Book No"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 104)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(424, 26)
        Me.LayoutControlItem2.Text = "Book No"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(184, 15)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ctxtStartCheque
        Me.LayoutControlItem3.CustomizationFormText = "Start Cheque No"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 130)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(424, 26)
        Me.LayoutControlItem3.Text = "Start Cheque No"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(184, 15)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.ctxtEndCheque
        Me.LayoutControlItem9.CustomizationFormText = "End Cheque No"
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 156)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(424, 26)
        Me.LayoutControlItem9.Text = "End Cheque No"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(184, 15)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.ctxtEntriesAllowed
        Me.LayoutControlItem10.CustomizationFormText = "Entries Allowed"
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 182)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(424, 26)
        Me.LayoutControlItem10.Text = "Entries Allowed"
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(184, 15)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.ctxtClientName
        Me.LayoutControlItem5.CustomizationFormText = "LayoutControlItem5"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 52)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(424, 26)
        Me.LayoutControlItem5.Text = "Client Name"
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(184, 15)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem6.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem6.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem6.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LayoutControlItem6.Control = Me.grConBookDetails
        Me.LayoutControlItem6.CustomizationFormText = "Cheque Details"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 241)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(587, 84)
        Me.LayoutControlItem6.Text = "Cheque Books Details"
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(184, 15)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.dnFillDisplay
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(392, 325)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(195, 25)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 325)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(392, 25)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup4.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup4.CustomizationFormText = "Firm Details"
        Me.LayoutControlGroup4.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem8})
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(432, 0)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Padding = New DevExpress.XtraLayout.Utils.Padding(1, 1, 2, 2)
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(155, 241)
        Me.LayoutControlGroup4.Text = "Firm Details"
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.grConFirmDetail
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(147, 208)
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.ctxtClientCode
        Me.LayoutControlItem1.CustomizationFormText = "LayoutControlItem4"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 56)
        Me.LayoutControlItem1.Name = "LayoutControlItem4"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(407, 28)
        Me.LayoutControlItem1.Text = "Client Code"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(108, 18)
        '
        'FrmPDCDetailsEntry
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(607, 401)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.Name = "FrmPDCDetailsEntry"
        Me.Text = "Cheque Details"
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Imagecollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.ctxtEntriesAllowed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtEndCheque.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtStartCheque.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtBookNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leDepository.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConBookDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwBookDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtClientName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ccboFirmnumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConFirmDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwFirmDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtClientCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblFirmordp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutctrlHolidayMarket, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
