Imports DevExpress.Utils
Imports DevExpress.Utils.Controls
Imports DevExpress.Utils.Menu
Imports DevExpress.Utils.ToolTip
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraExport
Partial Public Class frmHolidayMaster
    Inherits DevExpress.XtraEditors.XtraForm
    Implements IMenuDetails
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmHolidayMaster))

        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.BarMainMenu = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)

        Me.Imagecollection = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.ddplastmodified = New DevExpress.XtraEditors.DateEdit()
        Me.leHolidayMarket = New DevExpress.XtraEditors.LookUpEdit()
        Me.grConFirmDetail = New DevExpress.XtraGrid.GridControl()
        Me.grvwFirmDetail = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.dnFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.grConHoliday = New DevExpress.XtraGrid.GridControl()
        Me.grvwHoliday = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ctxtDescription = New DevExpress.XtraEditors.TextEdit()
        Me.ddpHolidayDate = New DevExpress.XtraEditors.DateEdit()
        Me.ctxtfinyear = New DevExpress.XtraEditors.TextEdit()
        Me.ccboFirmnumber = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.ctxtOperator = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lblFirmordp = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layoutctrlHolidayMarket = New DevExpress.XtraLayout.LayoutControlItem()
        Me.layoutctrlLastModifieddate = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.StyleController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.CcmdxValidationProvider1 = New CCMDXValidationProvider(Me.components)
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Imagecollection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.ddplastmodified.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddplastmodified.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leHolidayMarket.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConFirmDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwFirmDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConHoliday, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwHoliday, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtDescription.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpHolidayDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpHolidayDate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtfinyear.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ccboFirmnumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtOperator.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblFirmordp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutctrlHolidayMarket, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.layoutctrlLastModifieddate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CcmdxValidationProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.BarMainMenu.BarAppearance.Normal.Font = New System.Drawing.Font(EncodedStrings.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BarMainMenu.BarAppearance.Normal.Options.UseFont = True
        Me.BarMainMenu.BarName = EncodedStrings.Decode(1893003)
        Me.BarMainMenu.DockCol = 0
        Me.BarMainMenu.DockRow = 0
        Me.BarMainMenu.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.BarMainMenu.OptionsBar.AllowQuickCustomization = False
        Me.BarMainMenu.OptionsBar.DrawDragBorder = False
        Me.BarMainMenu.OptionsBar.RotateWhenVertical = False
        Me.BarMainMenu.OptionsBar.UseWholeRow = True
        Me.BarMainMenu.Text = EncodedStrings.Decode(1893003)
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(649, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 389)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(649, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 360)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(649, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 360)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject(EncodedStrings.Decode(1359536)), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, EncodedStrings.Decode(1330894))
        Me.ImageCollectionNew.Images.SetKeyName(1, EncodedStrings.Decode(1322941))
        Me.ImageCollectionNew.Images.SetKeyName(2, EncodedStrings.Decode(1330921))
        Me.ImageCollectionNew.Images.SetKeyName(3, EncodedStrings.Decode(1330954))
        Me.ImageCollectionNew.Images.SetKeyName(4, EncodedStrings.Decode(1812612))
        Me.ImageCollectionNew.Images.SetKeyName(5, EncodedStrings.Decode(1330989))
        Me.ImageCollectionNew.Images.SetKeyName(6, EncodedStrings.Decode(1331036))
        Me.ImageCollectionNew.Images.SetKeyName(7, EncodedStrings.Decode(1331075))
        '
        'Imagecollection
        '
        Me.Imagecollection.ImageStream = CType(resources.GetObject(EncodedStrings.Decode(1893020)), DevExpress.Utils.ImageCollectionStreamer)
        Me.Imagecollection.Images.SetKeyName(0, EncodedStrings.Decode(1893075))
        Me.Imagecollection.Images.SetKeyName(1, EncodedStrings.Decode(1893090))
        Me.Imagecollection.Images.SetKeyName(2, EncodedStrings.Decode(1893107))
        Me.Imagecollection.Images.SetKeyName(3, EncodedStrings.Decode(1893128))
        Me.Imagecollection.Images.SetKeyName(4, EncodedStrings.Decode(1812552))
        Me.Imagecollection.Images.SetKeyName(5, EncodedStrings.Decode(1893145))
        Me.Imagecollection.Images.SetKeyName(6, EncodedStrings.Decode(1893166))
        Me.Imagecollection.Images.SetKeyName(7, EncodedStrings.Decode(1812577))
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Appearance.ControlDisabled.ForeColor = System.Drawing.Color.Black
        Me.LayoutControl1.Appearance.ControlDisabled.Options.UseForeColor = True
        Me.LayoutControl1.Appearance.DisabledLayoutItem.ForeColor = System.Drawing.Color.Black
        Me.LayoutControl1.Appearance.DisabledLayoutItem.Options.UseForeColor = True
        Me.LayoutControl1.Controls.Add(Me.ddplastmodified)
        Me.LayoutControl1.Controls.Add(Me.leHolidayMarket)
        Me.LayoutControl1.Controls.Add(Me.grConFirmDetail)
        Me.LayoutControl1.Controls.Add(Me.dnFillDisplay)
        Me.LayoutControl1.Controls.Add(Me.grConHoliday)
        Me.LayoutControl1.Controls.Add(Me.ctxtDescription)
        Me.LayoutControl1.Controls.Add(Me.ddpHolidayDate)
        Me.LayoutControl1.Controls.Add(Me.ctxtfinyear)
        Me.LayoutControl1.Controls.Add(Me.ccboFirmnumber)
        Me.LayoutControl1.Controls.Add(Me.ctxtOperator)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 29)
        Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LayoutControl1.Name = EncodedStrings.Decode(1238601)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(649, 360)
        Me.LayoutControl1.StyleController = Me.StyleController
        Me.LayoutControl1.TabIndex = 5
        Me.LayoutControl1.Text = EncodedStrings.Decode(1238601)
        '
        'ddplastmodified
        '
        Me.ddplastmodified.EditValue = Nothing
        Me.ddplastmodified.Location = New System.Drawing.Point(142, 169)
        Me.ddplastmodified.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddplastmodified.MenuManager = Me.brMainMenu
        Me.ddplastmodified.Name = EncodedStrings.Decode(4971078)
        Me.ddplastmodified.Properties.Appearance.Font = New System.Drawing.Font(EncodedStrings.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddplastmodified.Properties.Appearance.Options.UseFont = True
        Me.ddplastmodified.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddplastmodified.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddplastmodified.Properties.Mask.EditMask = EncodedStrings.Decode(1238486)
        Me.ddplastmodified.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddplastmodified.Size = New System.Drawing.Size(338, 18)
        Me.ddplastmodified.StyleController = Me.LayoutControl1
        Me.ddplastmodified.TabIndex = 13
        '
        'leHolidayMarket
        '
        Me.leHolidayMarket.Location = New System.Drawing.Point(142, 147)
        Me.leHolidayMarket.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leHolidayMarket.MenuManager = Me.brMainMenu
        Me.leHolidayMarket.Name = EncodedStrings.Decode(4971109)
        Me.leHolidayMarket.Properties.Appearance.Font = New System.Drawing.Font(EncodedStrings.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leHolidayMarket.Properties.Appearance.Options.UseFont = True
        Me.leHolidayMarket.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leHolidayMarket.Properties.NullText = ""
        Me.leHolidayMarket.Size = New System.Drawing.Size(338, 18)
        Me.leHolidayMarket.StyleController = Me.LayoutControl1
        Me.leHolidayMarket.TabIndex = 12
        '
        'grConFirmDetail
        '
        Me.grConFirmDetail.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConFirmDetail.Location = New System.Drawing.Point(494, 35)
        Me.grConFirmDetail.MainView = Me.grvwFirmDetail
        Me.grConFirmDetail.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConFirmDetail.MenuManager = Me.brMainMenu
        Me.grConFirmDetail.Name = EncodedStrings.Decode(4813029)
        Me.grConFirmDetail.Size = New System.Drawing.Size(138, 152)
        Me.grConFirmDetail.TabIndex = 11
        Me.grConFirmDetail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwFirmDetail})
        '
        'grvwFirmDetail
        '
        Me.grvwFirmDetail.GridControl = Me.grConFirmDetail
        Me.grvwFirmDetail.Name = EncodedStrings.Decode(4813060)
        Me.grvwFirmDetail.OptionsView.ShowGroupPanel = False
        Me.grvwFirmDetail.OptionsView.ShowIndicator = False
        '
        'dnFillDisplay
        '
        Me.dnFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.dnFillDisplay.Appearance.Options.UseBackColor = True
        Me.dnFillDisplay.Buttons.Append.Visible = False
        Me.dnFillDisplay.Buttons.CancelEdit.Visible = False
        Me.dnFillDisplay.Buttons.EndEdit.Visible = False
        Me.dnFillDisplay.Buttons.NextPage.Visible = False
        Me.dnFillDisplay.Buttons.PrevPage.Visible = False
        Me.dnFillDisplay.Buttons.Remove.Visible = False
        Me.dnFillDisplay.Location = New System.Drawing.Point(442, 329)
        Me.dnFillDisplay.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.dnFillDisplay.Name = EncodedStrings.Decode(2741134)
        Me.dnFillDisplay.Size = New System.Drawing.Size(195, 19)
        Me.dnFillDisplay.StyleController = Me.LayoutControl1
        Me.dnFillDisplay.TabIndex = 10
        Me.dnFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.End
        '
        'grConHoliday
        '
        Me.grConHoliday.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConHoliday.Location = New System.Drawing.Point(12, 214)
        Me.grConHoliday.MainView = Me.grvwHoliday
        Me.grConHoliday.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConHoliday.MenuManager = Me.brMainMenu
        Me.grConHoliday.Name = EncodedStrings.Decode(4971140)
        Me.grConHoliday.Size = New System.Drawing.Size(625, 111)
        Me.grConHoliday.TabIndex = 9
        Me.grConHoliday.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwHoliday})
        '
        'grvwHoliday
        '
        Me.grvwHoliday.GridControl = Me.grConHoliday
        Me.grvwHoliday.Name = EncodedStrings.Decode(4971165)
        Me.grvwHoliday.OptionsView.ShowGroupPanel = False
        Me.grvwHoliday.OptionsView.ShowIndicator = False
        '
        'ctxtDescription
        '
        Me.ctxtDescription.Location = New System.Drawing.Point(142, 103)
        Me.ctxtDescription.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtDescription.MenuManager = Me.brMainMenu
        Me.ctxtDescription.Name = EncodedStrings.Decode(4922160)
        Me.ctxtDescription.Properties.Appearance.Font = New System.Drawing.Font(EncodedStrings.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtDescription.Properties.Appearance.Options.UseFont = True
        Me.ctxtDescription.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtDescription.Properties.MaxLength = 50
        Me.ctxtDescription.Size = New System.Drawing.Size(338, 18)
        Me.ctxtDescription.StyleController = Me.LayoutControl1
        Me.ctxtDescription.TabIndex = 8
        '
        'ddpHolidayDate
        '
        Me.ddpHolidayDate.EditValue = Nothing
        Me.ddpHolidayDate.Location = New System.Drawing.Point(142, 81)
        Me.ddpHolidayDate.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ddpHolidayDate.MenuManager = Me.brMainMenu
        Me.ddpHolidayDate.Name = EncodedStrings.Decode(4971188)
        Me.ddpHolidayDate.Properties.Appearance.Font = New System.Drawing.Font(EncodedStrings.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ddpHolidayDate.Properties.Appearance.Options.UseFont = True
        Me.ddpHolidayDate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpHolidayDate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpHolidayDate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpHolidayDate.Size = New System.Drawing.Size(338, 18)
        Me.ddpHolidayDate.StyleController = Me.LayoutControl1
        Me.ddpHolidayDate.TabIndex = 6
        '
        'ctxtfinyear
        '
        Me.ctxtfinyear.Location = New System.Drawing.Point(142, 59)
        Me.ctxtfinyear.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtfinyear.MenuManager = Me.brMainMenu
        Me.ctxtfinyear.Name = EncodedStrings.Decode(4971217)
        Me.ctxtfinyear.Properties.Appearance.Font = New System.Drawing.Font(EncodedStrings.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtfinyear.Properties.Appearance.Options.UseFont = True
        Me.ctxtfinyear.Size = New System.Drawing.Size(338, 18)
        Me.ctxtfinyear.StyleController = Me.LayoutControl1
        Me.ctxtfinyear.TabIndex = 5
        '
        'ccboFirmnumber
        '
        Me.ccboFirmnumber.Location = New System.Drawing.Point(142, 37)
        Me.ccboFirmnumber.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ccboFirmnumber.MenuManager = Me.brMainMenu
        Me.ccboFirmnumber.Name = EncodedStrings.Decode(4971240)
        Me.ccboFirmnumber.Properties.Appearance.Font = New System.Drawing.Font(EncodedStrings.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ccboFirmnumber.Properties.Appearance.Options.UseFont = True
        Me.ccboFirmnumber.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ccboFirmnumber.Size = New System.Drawing.Size(338, 18)
        Me.ccboFirmnumber.StyleController = Me.LayoutControl1
        Me.ccboFirmnumber.TabIndex = 4
        '
        'ctxtOperator
        '
        Me.ctxtOperator.Location = New System.Drawing.Point(142, 125)
        Me.ctxtOperator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtOperator.MenuManager = Me.brMainMenu
        Me.ctxtOperator.Name = EncodedStrings.Decode(4822298)
        Me.ctxtOperator.Properties.Appearance.Font = New System.Drawing.Font(EncodedStrings.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtOperator.Properties.Appearance.Options.UseFont = True
        Me.ctxtOperator.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtOperator.Properties.MaxLength = 30
        Me.ctxtOperator.Size = New System.Drawing.Size(338, 18)
        Me.ctxtOperator.StyleController = Me.LayoutControl1
        Me.ctxtOperator.TabIndex = 7
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.CustomizationFormText = EncodedStrings.Decode(1304990)
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2, Me.LayoutControlItem6, Me.LayoutControlItem7, Me.EmptySpaceItem1, Me.LayoutControlGroup3})
        Me.LayoutControlGroup1.Name = EncodedStrings.Decode(1304990)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(649, 360)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font(EncodedStrings.Decode(131162), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.AppearanceItemCaption.Font = New System.Drawing.Font(EncodedStrings.Decode(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup2.CustomizationFormText = EncodedStrings.Decode(1239313)
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lblFirmordp, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem4, Me.LayoutControlItem5, Me.layoutctrlHolidayMarket, Me.layoutctrlLastModifieddate})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = EncodedStrings.Decode(1239313)
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(477, 184)
        Me.LayoutControlGroup2.Text = EncodedStrings.Decode(4971269)
        '
        'lblFirmordp
        '
        Me.lblFirmordp.Control = Me.ccboFirmnumber
        Me.lblFirmordp.CustomizationFormText = EncodedStrings.Decode(1239445)
        Me.lblFirmordp.Location = New System.Drawing.Point(0, 0)
        Me.lblFirmordp.Name = EncodedStrings.Decode(4971308)
        Me.lblFirmordp.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.lblFirmordp.Size = New System.Drawing.Size(467, 22)
        Me.lblFirmordp.Text = EncodedStrings.Decode(1280679)
        Me.lblFirmordp.TextSize = New System.Drawing.Size(114, 14)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.ctxtfinyear
        Me.LayoutControlItem2.CustomizationFormText = EncodedStrings.Decode(1239408)
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 22)
        Me.LayoutControlItem2.Name = EncodedStrings.Decode(1239408)
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(467, 22)
        Me.LayoutControlItem2.Text = EncodedStrings.Decode(2783668)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(114, 14)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ddpHolidayDate
        Me.LayoutControlItem3.CustomizationFormText = EncodedStrings.Decode(1239482)
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 44)
        Me.LayoutControlItem3.Name = EncodedStrings.Decode(1239482)
        Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(467, 22)
        Me.LayoutControlItem3.Text = EncodedStrings.Decode(1455876)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(114, 14)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ctxtOperator
        Me.LayoutControlItem4.CustomizationFormText = EncodedStrings.Decode(1239809)
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 88)
        Me.LayoutControlItem4.Name = EncodedStrings.Decode(1239809)
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(467, 22)
        Me.LayoutControlItem4.Text = EncodedStrings.Decode(4812774)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(114, 14)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.ctxtDescription
        Me.LayoutControlItem5.CustomizationFormText = EncodedStrings.Decode(1239869)
        Me.LayoutControlItem5.Location = New System.Drawing.Point(0, 66)
        Me.LayoutControlItem5.Name = EncodedStrings.Decode(1239869)
        Me.LayoutControlItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(467, 22)
        Me.LayoutControlItem5.Text = EncodedStrings.Decode(1718761)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(114, 14)
        '
        'layoutctrlHolidayMarket
        '
        Me.layoutctrlHolidayMarket.Control = Me.leHolidayMarket
        Me.layoutctrlHolidayMarket.CustomizationFormText = EncodedStrings.Decode(4971331)
        Me.layoutctrlHolidayMarket.Location = New System.Drawing.Point(0, 110)
        Me.layoutctrlHolidayMarket.Name = EncodedStrings.Decode(4971364)
        Me.layoutctrlHolidayMarket.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.layoutctrlHolidayMarket.Size = New System.Drawing.Size(467, 22)
        Me.layoutctrlHolidayMarket.Text = EncodedStrings.Decode(4971411)
        Me.layoutctrlHolidayMarket.TextSize = New System.Drawing.Size(114, 14)
        '
        'layoutctrlLastModifieddate
        '
        Me.layoutctrlLastModifieddate.Control = Me.ddplastmodified
        Me.layoutctrlLastModifieddate.CustomizationFormText = EncodedStrings.Decode(4971440)
        Me.layoutctrlLastModifieddate.Location = New System.Drawing.Point(0, 132)
        Me.layoutctrlLastModifieddate.Name = EncodedStrings.Decode(4971481)
        Me.layoutctrlLastModifieddate.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.layoutctrlLastModifieddate.Size = New System.Drawing.Size(467, 22)
        Me.layoutctrlLastModifieddate.Text = EncodedStrings.Decode(4971534)
        Me.layoutctrlLastModifieddate.TextSize = New System.Drawing.Size(114, 14)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.AppearanceItemCaption.Font = New System.Drawing.Font(EncodedStrings.Decode(131162), 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlItem6.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem6.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem6.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.LayoutControlItem6.Control = Me.grConHoliday
        Me.LayoutControlItem6.CustomizationFormText = EncodedStrings.Decode(4971571)
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 184)
        Me.LayoutControlItem6.Name = EncodedStrings.Decode(1239681)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(629, 133)
        Me.LayoutControlItem6.Text = EncodedStrings.Decode(4971600)
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(114, 15)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.dnFillDisplay
        Me.LayoutControlItem7.CustomizationFormText = EncodedStrings.Decode(1239747)
        Me.LayoutControlItem7.Location = New System.Drawing.Point(430, 317)
        Me.LayoutControlItem7.Name = EncodedStrings.Decode(1239747)
        Me.LayoutControlItem7.Size = New System.Drawing.Size(199, 23)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = EncodedStrings.Decode(1240656)
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 317)
        Me.EmptySpaceItem1.Name = EncodedStrings.Decode(1240656)
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(430, 23)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceGroup.Font = New System.Drawing.Font(EncodedStrings.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup3.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup3.CustomizationFormText = EncodedStrings.Decode(2811090)
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem8})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(477, 0)
        Me.LayoutControlGroup3.Name = EncodedStrings.Decode(1240243)
        Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(152, 184)
        Me.LayoutControlGroup3.Text = EncodedStrings.Decode(2811090)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.grConFirmDetail
        Me.LayoutControlItem8.CustomizationFormText = EncodedStrings.Decode(1240282)
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem8.Name = EncodedStrings.Decode(1240282)
        Me.LayoutControlItem8.Size = New System.Drawing.Size(142, 156)
        Me.LayoutControlItem8.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem8.TextVisible = False
        '
        'StyleController
        '
        Me.StyleController.Appearance.Font = New System.Drawing.Font(EncodedStrings.Decode(131162), 7.8!)
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font(EncodedStrings.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font(EncodedStrings.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font(EncodedStrings.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font(EncodedStrings.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceFocused.Options.UseBackColor = True
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font(EncodedStrings.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font(EncodedStrings.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font(EncodedStrings.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font(EncodedStrings.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font(EncodedStrings.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font(EncodedStrings.Decode(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font(EncodedStrings.Decode(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'CcmdxValidationProvider1
        '
        Me.CcmdxValidationProvider1.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Auto
        '
        'frmHolidayMaster
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(649, 389)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font(EncodedStrings.Decode(149327), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject(EncodedStrings.Decode(1131262)), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MaximizeBox = False
        Me.Name = EncodedStrings.Decode(4971631)
        Me.Text = EncodedStrings.Decode(4971571)
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Imagecollection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.ddplastmodified.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddplastmodified.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leHolidayMarket.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConFirmDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwFirmDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConHoliday, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwHoliday, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtDescription.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpHolidayDate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpHolidayDate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtfinyear.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ccboFirmnumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtOperator.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblFirmordp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutctrlHolidayMarket, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.layoutctrlLastModifieddate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CcmdxValidationProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
