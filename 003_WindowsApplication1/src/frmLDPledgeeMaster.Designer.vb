Partial Class frmLDPledgeeMaster
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLDPledgeeMaster))
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.BarMainMenu = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.Imagecollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ccboFirmnumber = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.ncheckcuspaccount = New DevExpress.XtraEditors.CheckEdit()
        Me.ntxtfundallowed = New DevExpress.XtraEditors.TextEdit()
        Me.dtclosuredate = New DevExpress.XtraEditors.DateEdit()
        Me.lblexchange = New DevExpress.XtraEditors.LabelControl()
        Me.lblfund = New DevExpress.XtraEditors.LabelControl()
        Me.leproductcode = New DevExpress.XtraEditors.LookUpEdit()
        Me.lecccmcode = New DevExpress.XtraEditors.LookUpEdit()
        Me.CheckEdit1 = New DevExpress.XtraEditors.CheckEdit()
        Me.nchkfundingacc = New DevExpress.XtraEditors.CheckEdit()
        Me.nchkexchangemar = New DevExpress.XtraEditors.CheckEdit()
        Me.ctxtPledgeeName = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtPledgeeCode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtPledgeeID = New DevExpress.XtraEditors.TextEdit()
        Me.grConFirmDetail = New DevExpress.XtraGrid.GridControl()
        Me.grvwFirmDetail = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.dnFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.grConPledgeeDetails = New DevExpress.XtraGrid.GridControl()
        Me.grvwPledgeeDetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup5 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Fundallowed = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblcuspaaccount = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.StyleController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.BehaviorManager1 = New DevExpress.Utils.Behaviors.BehaviorManager(Me.components)
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Imagecollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ccboFirmnumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.ncheckcuspaccount.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtfundallowed.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtclosuredate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtclosuredate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leproductcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lecccmcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nchkfundingacc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nchkexchangemar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPledgeeName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPledgeeCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPledgeeID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConFirmDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwFirmDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConPledgeeDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwPledgeeDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Fundallowed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblcuspaaccount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BehaviorManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'brMainMenu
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
        'BarMainMenu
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
        'barDockControlTop
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(931, 29)
        'barDockControlBottom
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 470)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(931, 0)
        'barDockControlLeft
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 441)
        'barDockControlRight
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(931, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 441)
        'ImageCollectionNew
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "adddatasource_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(1, "Add_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "addfile2_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(3, "Copy_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(4, "Delete_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(5, "Edit_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(6, "Exit_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(7, "Save_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("undo_16x16.png", "images/edit/undo_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/edit/undo_16x16.png"), 8)
        Me.ImageCollectionNew.Images.SetKeyName(8, "undo_16x16.png")
        'Imagecollection
        Me.Imagecollection.ImageStream = CType(resources.GetObject("Imagecollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.Imagecollection.Images.SetKeyName(0, "additionalInfo.ico")
        Me.Imagecollection.Images.SetKeyName(1, "bell.ico")
        Me.Imagecollection.Images.SetKeyName(2, "bell_add.ico")
        Me.Imagecollection.Images.SetKeyName(3, "bell_error.ico")
        Me.Imagecollection.Images.SetKeyName(4, "1.bmp")
        Me.Imagecollection.Images.SetKeyName(5, "bell_ok.ico")
        Me.Imagecollection.Images.SetKeyName(6, "shell32_13.ico")
        Me.Imagecollection.Images.SetKeyName(7, "2.bmp")
        Me.Imagecollection.Images.SetKeyName(8, "bellvialogin.png")
        'ccboFirmnumber
        Me.ccboFirmnumber.Location = New System.Drawing.Point(135, 41)
        Me.ccboFirmnumber.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ccboFirmnumber.MenuManager = Me.brMainMenu
        Me.ccboFirmnumber.Name = "ccboFirmnumber"
        Me.ccboFirmnumber.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ccboFirmnumber.Size = New System.Drawing.Size(507, 20)
        Me.ccboFirmnumber.StyleController = Me.LayoutControl1
        Me.ccboFirmnumber.TabIndex = 12
        'LayoutControl1
        Me.LayoutControl1.Appearance.ControlDisabled.ForeColor = System.Drawing.Color.Black
        Me.LayoutControl1.Appearance.ControlDisabled.Options.UseForeColor = True
        Me.LayoutControl1.Appearance.DisabledLayoutItem.ForeColor = System.Drawing.Color.Black
        Me.LayoutControl1.Appearance.DisabledLayoutItem.Options.UseForeColor = True
        Me.LayoutControl1.Controls.Add(Me.ncheckcuspaccount)
        Me.LayoutControl1.Controls.Add(Me.ntxtfundallowed)
        Me.LayoutControl1.Controls.Add(Me.dtclosuredate)
        Me.LayoutControl1.Controls.Add(Me.lblexchange)
        Me.LayoutControl1.Controls.Add(Me.lblfund)
        Me.LayoutControl1.Controls.Add(Me.leproductcode)
        Me.LayoutControl1.Controls.Add(Me.lecccmcode)
        Me.LayoutControl1.Controls.Add(Me.CheckEdit1)
        Me.LayoutControl1.Controls.Add(Me.nchkfundingacc)
        Me.LayoutControl1.Controls.Add(Me.nchkexchangemar)
        Me.LayoutControl1.Controls.Add(Me.ctxtPledgeeName)
        Me.LayoutControl1.Controls.Add(Me.ctxtPledgeeCode)
        Me.LayoutControl1.Controls.Add(Me.ctxtPledgeeID)
        Me.LayoutControl1.Controls.Add(Me.ccboFirmnumber)
        Me.LayoutControl1.Controls.Add(Me.grConFirmDetail)
        Me.LayoutControl1.Controls.Add(Me.dnFillDisplay)
        Me.LayoutControl1.Controls.Add(Me.grConPledgeeDetails)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 29)
        Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(931, 441)
        Me.LayoutControl1.StyleController = Me.StyleController
        Me.LayoutControl1.TabIndex = 8
        Me.LayoutControl1.Text = "LayoutControl1"
        'ncheckcuspaccount
        Me.ncheckcuspaccount.Location = New System.Drawing.Point(568, 233)
        Me.ncheckcuspaccount.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ncheckcuspaccount.MenuManager = Me.brMainMenu
        Me.ncheckcuspaccount.Name = "ncheckcuspaccount"
        Me.ncheckcuspaccount.Properties.Caption = ""
        Me.ncheckcuspaccount.Size = New System.Drawing.Size(25, 19)
        Me.ncheckcuspaccount.StyleController = Me.LayoutControl1
        Me.ncheckcuspaccount.TabIndex = 28
        Me.ncheckcuspaccount.Visible = False
        'ntxtfundallowed
        Me.ntxtfundallowed.EditValue = ""
        Me.ntxtfundallowed.Location = New System.Drawing.Point(135, 161)
        Me.ntxtfundallowed.MenuManager = Me.brMainMenu
        Me.ntxtfundallowed.Name = "ntxtfundallowed"
        Me.ntxtfundallowed.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ntxtfundallowed.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ntxtfundallowed.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ntxtfundallowed.Size = New System.Drawing.Size(507, 20)
        Me.ntxtfundallowed.StyleController = Me.LayoutControl1
        Me.ntxtfundallowed.TabIndex = 27
        'dtclosuredate
        Me.dtclosuredate.EditValue = New Date(2999, 12, 31, 13, 22, 41, 0)
        Me.dtclosuredate.Location = New System.Drawing.Point(135, 185)
        Me.dtclosuredate.MenuManager = Me.brMainMenu
        Me.dtclosuredate.Name = "dtclosuredate"
        Me.dtclosuredate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtclosuredate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.dtclosuredate.Properties.DisplayFormat.FormatString = "HHmm"
        Me.dtclosuredate.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtclosuredate.Properties.EditFormat.FormatString = "HHmm"
        Me.dtclosuredate.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.dtclosuredate.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.dtclosuredate.Properties.MaxValue = New Date(9999, 12, 31, 23, 59, 0, 0)
        Me.dtclosuredate.Size = New System.Drawing.Size(507, 20)
        Me.dtclosuredate.StyleController = Me.LayoutControl1
        Me.dtclosuredate.TabIndex = 26
        'lblexchange
        Me.lblexchange.Location = New System.Drawing.Point(224, 233)
        Me.lblexchange.Name = "lblexchange"
        Me.lblexchange.Size = New System.Drawing.Size(116, 19)
        Me.lblexchange.StyleController = Me.LayoutControl1
        Me.lblexchange.TabIndex = 24
        Me.lblexchange.Text = "Exchanges"
        'lblfund
        Me.lblfund.Location = New System.Drawing.Point(22, 233)
        Me.lblfund.Name = "lblfund"
        Me.lblfund.Padding = New System.Windows.Forms.Padding(10, 2, 2, 2)
        Me.lblfund.Size = New System.Drawing.Size(107, 19)
        Me.lblfund.StyleController = Me.LayoutControl1
        Me.lblfund.TabIndex = 23
        Me.lblfund.Text = "Funding Account"
        'leproductcode
        Me.leproductcode.Location = New System.Drawing.Point(135, 137)
        Me.leproductcode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leproductcode.MenuManager = Me.brMainMenu
        Me.leproductcode.Name = "leproductcode"
        Me.leproductcode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leproductcode.Properties.NullText = ""
        Me.leproductcode.Size = New System.Drawing.Size(507, 20)
        Me.leproductcode.StyleController = Me.LayoutControl1
        Me.leproductcode.TabIndex = 22
        'lecccmcode
        Me.lecccmcode.Location = New System.Drawing.Point(135, 209)
        Me.lecccmcode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.lecccmcode.MenuManager = Me.brMainMenu
        Me.lecccmcode.Name = "lecccmcode"
        Me.lecccmcode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lecccmcode.Properties.NullText = ""
        Me.lecccmcode.Size = New System.Drawing.Size(507, 20)
        Me.lecccmcode.StyleController = Me.LayoutControl1
        Me.lecccmcode.TabIndex = 21
        'CheckEdit1
        Me.CheckEdit1.Location = New System.Drawing.Point(12, 410)
        Me.CheckEdit1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.CheckEdit1.Name = "CheckEdit1"
        Me.CheckEdit1.Properties.Caption = ""
        Me.CheckEdit1.Size = New System.Drawing.Size(907, 19)
        Me.CheckEdit1.StyleController = Me.LayoutControl1
        Me.CheckEdit1.TabIndex = 19
        'nchkfundingacc
        Me.nchkfundingacc.Location = New System.Drawing.Point(133, 233)
        Me.nchkfundingacc.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.nchkfundingacc.MenuManager = Me.brMainMenu
        Me.nchkfundingacc.Name = "nchkfundingacc"
        Me.nchkfundingacc.Properties.Caption = ""
        Me.nchkfundingacc.Size = New System.Drawing.Size(19, 19)
        Me.nchkfundingacc.StyleController = Me.LayoutControl1
        Me.nchkfundingacc.TabIndex = 20
        'nchkexchangemar
        Me.nchkexchangemar.Location = New System.Drawing.Point(344, 233)
        Me.nchkexchangemar.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.nchkexchangemar.MenuManager = Me.brMainMenu
        Me.nchkexchangemar.Name = "nchkexchangemar"
        Me.nchkexchangemar.Properties.Caption = ""
        Me.nchkexchangemar.Size = New System.Drawing.Size(20, 19)
        Me.nchkexchangemar.StyleController = Me.LayoutControl1
        Me.nchkexchangemar.TabIndex = 19
        'ctxtPledgeeName
        Me.ctxtPledgeeName.Location = New System.Drawing.Point(135, 113)
        Me.ctxtPledgeeName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtPledgeeName.MenuManager = Me.brMainMenu
        Me.ctxtPledgeeName.Name = "ctxtPledgeeName"
        Me.ctxtPledgeeName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtPledgeeName.Properties.MaxLength = 30
        Me.ctxtPledgeeName.Properties.Tag = "tt"
        Me.ctxtPledgeeName.Size = New System.Drawing.Size(507, 20)
        Me.ctxtPledgeeName.StyleController = Me.LayoutControl1
        Me.ctxtPledgeeName.TabIndex = 15
        'ctxtPledgeeCode
        Me.ctxtPledgeeCode.Location = New System.Drawing.Point(135, 89)
        Me.ctxtPledgeeCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtPledgeeCode.MenuManager = Me.brMainMenu
        Me.ctxtPledgeeCode.Name = "ctxtPledgeeCode"
        Me.ctxtPledgeeCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtPledgeeCode.Properties.MaxLength = 8
        Me.ctxtPledgeeCode.Properties.Tag = "tt"
        Me.ctxtPledgeeCode.Size = New System.Drawing.Size(507, 20)
        Me.ctxtPledgeeCode.StyleController = Me.LayoutControl1
        Me.ctxtPledgeeCode.TabIndex = 14
        'ctxtPledgeeID
        Me.ctxtPledgeeID.Location = New System.Drawing.Point(135, 65)
        Me.ctxtPledgeeID.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtPledgeeID.MenuManager = Me.brMainMenu
        Me.ctxtPledgeeID.Name = "ctxtPledgeeID"
        Me.ctxtPledgeeID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtPledgeeID.Properties.MaxLength = 8
        Me.ctxtPledgeeID.Properties.Tag = "tt"
        Me.ctxtPledgeeID.Size = New System.Drawing.Size(507, 20)
        Me.ctxtPledgeeID.StyleController = Me.LayoutControl1
        Me.ctxtPledgeeID.TabIndex = 13
        Me.ctxtPledgeeID.ToolTip = "Press [F4] for searching."
        Me.ctxtPledgeeID.ToolTipIconType = DevExpress.Utils.ToolTipIconType.Information
        'grConFirmDetail
        Me.grConFirmDetail.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConFirmDetail.Location = New System.Drawing.Point(661, 35)
        Me.grConFirmDetail.MainView = Me.grvwFirmDetail
        Me.grConFirmDetail.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConFirmDetail.MenuManager = Me.brMainMenu
        Me.grConFirmDetail.Name = "grConFirmDetail"
        Me.grConFirmDetail.Size = New System.Drawing.Size(253, 222)
        Me.grConFirmDetail.TabIndex = 11
        Me.grConFirmDetail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwFirmDetail})
        'grvwFirmDetail
        Me.grvwFirmDetail.DetailHeight = 284
        Me.grvwFirmDetail.GridControl = Me.grConFirmDetail
        Me.grvwFirmDetail.Name = "grvwFirmDetail"
        Me.grvwFirmDetail.OptionsView.ShowGroupPanel = False
        Me.grvwFirmDetail.OptionsView.ShowIndicator = False
        'dnFillDisplay
        Me.dnFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.dnFillDisplay.Appearance.Options.UseBackColor = True
        Me.dnFillDisplay.Buttons.Append.Visible = False
        Me.dnFillDisplay.Buttons.CancelEdit.Visible = False
        Me.dnFillDisplay.Buttons.EndEdit.Visible = False
        Me.dnFillDisplay.Buttons.NextPage.Visible = False
        Me.dnFillDisplay.Buttons.PrevPage.Visible = False
        Me.dnFillDisplay.Buttons.Remove.Visible = False
        Me.dnFillDisplay.Location = New System.Drawing.Point(725, 386)
        Me.dnFillDisplay.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dnFillDisplay.Name = "dnFillDisplay"
        Me.dnFillDisplay.Size = New System.Drawing.Size(194, 20)
        Me.dnFillDisplay.StyleController = Me.LayoutControl1
        Me.dnFillDisplay.TabIndex = 10
        Me.dnFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.Center
        'grConPledgeeDetails
        Me.grConPledgeeDetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConPledgeeDetails.Location = New System.Drawing.Point(12, 282)
        Me.grConPledgeeDetails.MainView = Me.grvwPledgeeDetails
        Me.grConPledgeeDetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConPledgeeDetails.MenuManager = Me.brMainMenu
        Me.grConPledgeeDetails.Name = "grConPledgeeDetails"
        Me.grConPledgeeDetails.Size = New System.Drawing.Size(907, 100)
        Me.grConPledgeeDetails.TabIndex = 8
        Me.grConPledgeeDetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwPledgeeDetails})
        'grvwPledgeeDetails
        Me.grvwPledgeeDetails.DetailHeight = 284
        Me.grvwPledgeeDetails.GridControl = Me.grConPledgeeDetails
        Me.grvwPledgeeDetails.Name = "grvwPledgeeDetails"
        Me.grvwPledgeeDetails.OptionsEditForm.EditFormColumnCount = 10
        Me.grvwPledgeeDetails.OptionsView.ShowGroupPanel = False
        Me.grvwPledgeeDetails.OptionsView.ShowIndicator = False
        'LayoutControlGroup1
        Me.LayoutControlGroup1.CustomizationFormText = "LayoutControlGroup1"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup3, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.EmptySpaceItem1, Me.LayoutControlGroup2, Me.LayoutControlItem17})
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(931, 441)
        Me.LayoutControlGroup1.TextVisible = False
        'LayoutControlGroup3
        Me.LayoutControlGroup3.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup3.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup3.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 9.0!)
        Me.LayoutControlGroup3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup3.CustomizationFormText = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup5})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(644, 254)
        Me.LayoutControlGroup3.Text = "Pledgee Information"
        'LayoutControlGroup5
        Me.LayoutControlGroup5.CustomizationFormText = "LayoutControlGroup5"
        Me.LayoutControlGroup5.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem11, Me.LayoutControlItem1, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem12, Me.LayoutControlItem14, Me.LayoutControlItem9, Me.LayoutControlItem13, Me.LayoutControlItem15, Me.LayoutControlItem10, Me.Fundallowed, Me.EmptySpaceItem2, Me.EmptySpaceItem3, Me.LayoutControlItem5, Me.lblcuspaaccount, Me.EmptySpaceItem5})
        Me.LayoutControlGroup5.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup5.Name = "LayoutControlGroup5"
        Me.LayoutControlGroup5.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup5.Size = New System.Drawing.Size(634, 225)
        Me.LayoutControlGroup5.TextVisible = False
        'LayoutControlItem11
        Me.LayoutControlItem11.Control = Me.ccboFirmnumber
        Me.LayoutControlItem11.CustomizationFormText = "LayoutControlItem11"
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem11.Size = New System.Drawing.Size(624, 24)
        Me.LayoutControlItem11.Text = "Firm Number(s)"
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(102, 14)
        'LayoutControlItem1
        Me.LayoutControlItem1.Control = Me.ctxtPledgeeID
        Me.LayoutControlItem1.CustomizationFormText = "Pledgee ID"
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 24)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(624, 24)
        Me.LayoutControlItem1.Text = "Pledgee ID"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(102, 14)
        'LayoutControlItem2
        Me.LayoutControlItem2.Control = Me.ctxtPledgeeCode
        Me.LayoutControlItem2.CustomizationFormText = "Customer Mnemonic"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 48)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(624, 24)
        Me.LayoutControlItem2.Text = "Pledgee Code"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(102, 14)
        'LayoutControlItem3
        Me.LayoutControlItem3.Control = Me.ctxtPledgeeName
        Me.LayoutControlItem3.CustomizationFormText = "Pledgee Name"
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 72)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(624, 24)
        Me.LayoutControlItem3.Text = "Pledgee Name"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(102, 14)
        'LayoutControlItem4
        Me.LayoutControlItem4.Control = Me.leproductcode
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 96)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(624, 24)
        Me.LayoutControlItem4.Text = "Product Code"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(102, 14)
        'LayoutControlItem12
        Me.LayoutControlItem12.Control = Me.nchkfundingacc
        Me.LayoutControlItem12.Location = New System.Drawing.Point(111, 192)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(23, 23)
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextVisible = False
        'LayoutControlItem14
        Me.LayoutControlItem14.Control = Me.lblfund
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 192)
        Me.LayoutControlItem14.MinSize = New System.Drawing.Size(110, 15)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(111, 23)
        Me.LayoutControlItem14.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextVisible = False
        'LayoutControlItem9
        Me.LayoutControlItem9.Control = Me.dtclosuredate
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 144)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem9.Size = New System.Drawing.Size(624, 24)
        Me.LayoutControlItem9.Text = "Closure Time"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(102, 14)
        'LayoutControlItem13
        Me.LayoutControlItem13.Control = Me.lecccmcode
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 168)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem13.Size = New System.Drawing.Size(624, 24)
        Me.LayoutControlItem13.Text = "CCCM Mapped Code"
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(102, 14)
        'LayoutControlItem15
        Me.LayoutControlItem15.Control = Me.lblexchange
        Me.LayoutControlItem15.Location = New System.Drawing.Point(202, 192)
        Me.LayoutControlItem15.MinSize = New System.Drawing.Size(119, 15)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(120, 23)
        Me.LayoutControlItem15.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem15.TextVisible = False
        'LayoutControlItem10
        Me.LayoutControlItem10.Control = Me.nchkexchangemar
        Me.LayoutControlItem10.Location = New System.Drawing.Point(322, 192)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(24, 23)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextVisible = False
        'Fundallowed
        Me.Fundallowed.Control = Me.ntxtfundallowed
        Me.Fundallowed.CustomizationFormText = "Fundallowed"
        Me.Fundallowed.Location = New System.Drawing.Point(0, 120)
        Me.Fundallowed.Name = "Fundallowed"
        Me.Fundallowed.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.Fundallowed.Size = New System.Drawing.Size(624, 24)
        Me.Fundallowed.Text = "Fund Allowed"
        Me.Fundallowed.TextSize = New System.Drawing.Size(102, 14)
        'EmptySpaceItem2
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(134, 192)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(68, 23)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        'EmptySpaceItem3
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(575, 192)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(49, 23)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        'LayoutControlItem5
        Me.LayoutControlItem5.Control = Me.ncheckcuspaccount
        Me.LayoutControlItem5.Location = New System.Drawing.Point(546, 192)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(29, 23)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        'lblcuspaaccount
        Me.lblcuspaaccount.AllowHotTrack = False
        Me.lblcuspaaccount.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcuspaaccount.AppearanceItemCaption.Options.UseFont = True
        Me.lblcuspaaccount.Location = New System.Drawing.Point(430, 192)
        Me.lblcuspaaccount.Name = "lblcuspaaccount"
        Me.lblcuspaaccount.Padding = New DevExpress.XtraLayout.Utils.Padding(3, 3, 2, 3)
        Me.lblcuspaaccount.Size = New System.Drawing.Size(116, 23)
        Me.lblcuspaaccount.Text = " Cuspa Account "
        Me.lblcuspaaccount.TextSize = New System.Drawing.Size(102, 0)
        Me.lblcuspaaccount.TextVisible = True
        'EmptySpaceItem5
        Me.EmptySpaceItem5.AllowHotTrack = False
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(346, 192)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(84, 23)
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        'LayoutControlItem6
        Me.LayoutControlItem6.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem6.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem6.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem6.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LayoutControlItem6.Control = Me.grConPledgeeDetails
        Me.LayoutControlItem6.CustomizationFormText = "Pledgee's Account at Harbourline Bank"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 254)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(911, 120)
        Me.LayoutControlItem6.Text = "Pledgee Information"
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(102, 13)
        'LayoutControlItem7
        Me.LayoutControlItem7.Control = Me.dnFillDisplay
        Me.LayoutControlItem7.CustomizationFormText = "LayoutControlItem7"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(713, 374)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(198, 24)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        'EmptySpaceItem1
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 374)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(713, 24)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        'LayoutControlGroup2
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.CustomizationFormText = "Firm Information"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem8})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(644, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(267, 254)
        Me.LayoutControlGroup2.Text = "Firm Information"
        'LayoutControlItem8
        Me.LayoutControlItem8.Control = Me.grConFirmDetail
        Me.LayoutControlItem8.CustomizationFormText = "LayoutControlItem8"
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(257, 226)
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        'LayoutControlItem17
        Me.LayoutControlItem17.Control = Me.CheckEdit1
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 398)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(911, 23)
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem17.TextVisible = False
        'StyleController
        Me.StyleController.Appearance.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceFocused.Options.UseBackColor = True
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Options.UseForeColor = True
        'stccLabelController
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
        'frmLDPledgeeMaster
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(931, 470)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "frmLDPledgeeMaster"
        Me.Text = "Pledgee Master ::"
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Imagecollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ccboFirmnumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.ncheckcuspaccount.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtfundallowed.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtclosuredate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtclosuredate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leproductcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lecccmcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nchkfundingacc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nchkexchangemar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPledgeeName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPledgeeCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPledgeeID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConFirmDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwFirmDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConPledgeeDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwPledgeeDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Fundallowed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblcuspaaccount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BehaviorManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
