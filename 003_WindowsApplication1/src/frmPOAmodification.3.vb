Partial Public Class frmPOAmodification
    Inherits DevExpress.XtraEditors.XtraForm

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPOAmodification))
        Me.ImageCollection2 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.StyleController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.LayoutControlGroup45 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.LayoutControlItemuid = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lblsubbrokvaliddt = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup4 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup7 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.DxValidationProvider1 = New CCMDXValidationProvider(Me.components)
        Me.Reporejdate = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar
        Me.Bar3 = New DevExpress.XtraBars.Bar
        Me.BarStaticItem1 = New DevExpress.XtraBars.BarStaticItem
        Me.stbarstatus = New DevExpress.XtraBars.BarStaticItem
        Me.BarStaticItem2 = New DevExpress.XtraBars.BarStaticItem
        Me.barStaticItemfrmInwardDate = New DevExpress.XtraBars.BarStaticItem
        Me.BarStaticItem3 = New DevExpress.XtraBars.BarStaticItem
        Me.stbarMaker = New DevExpress.XtraBars.BarStaticItem
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.imgBankMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.stcLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stcTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl
        Me.CmdShowSign = New DevExpress.XtraEditors.SimpleButton
        Me.cTxtNsdlStatus = New DevExpress.XtraEditors.TextEdit
        Me.LblNsdlStatus = New DevExpress.XtraEditors.LabelControl
        Me.cTxtCdslStatus = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl106 = New DevExpress.XtraEditors.LabelControl
        Me.cTxtLdStatus = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl105 = New DevExpress.XtraEditors.LabelControl
        Me.btnTransmitInLD = New DevExpress.XtraEditors.SimpleButton
        Me.ctxtCdslBoId = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl41 = New DevExpress.XtraEditors.LabelControl
        Me.ctxtNsdlBoId = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl42 = New DevExpress.XtraEditors.LabelControl
        Me.ctxtLdCode = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl43 = New DevExpress.XtraEditors.LabelControl
        Me.leAcType = New DevExpress.XtraEditors.LookUpEdit
        Me.LabelControl31 = New DevExpress.XtraEditors.LabelControl
        Me.ctxtClientName = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl
        Me.ctxtclientcode = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl
        Me.ctxtcdslpoaid = New DevExpress.XtraEditors.TextEdit
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl
        Me.ddpcdslpoasetupdate = New DevExpress.XtraEditors.DateEdit
        Me.ctxtcdslsetuppoaid = New DevExpress.XtraEditors.TextEdit
        Me.ctxtcdslpoagpabpaflag = New DevExpress.XtraEditors.TextEdit
        Me.ddpcdslpoaeffectivefrom = New DevExpress.XtraEditors.DateEdit
        Me.ddpcdslpoaeffectiveupto = New DevExpress.XtraEditors.DateEdit
        Me.ctxtcdslpoaoremarks = New DevExpress.XtraEditors.TextEdit
        Me.ctxtcdslpoaoperatoracflag = New DevExpress.XtraEditors.TextEdit
        Me.picCDSLPOASign = New DevExpress.XtraEditors.PictureEdit
        Me.grConcdslmasterpoa = New DevExpress.XtraGrid.GridControl
        Me.grvwcdslmasterpoa = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.grcolmasterpoaholder = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grcolmasterpoaid = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grcolmasterpoaname = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn152 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn151 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn53 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn150 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn149 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn148 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Remarks = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Repocdslpoaremark = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemComboBox1 = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox
        Me.DEL = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Repocdslmasterpoadel = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit
        Me.grConcdslholder = New DevExpress.XtraGrid.GridControl
        Me.grvwcdslholder = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.grcolholderno = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grcolholdername = New DevExpress.XtraGrid.Columns.GridColumn
        Me.grcolholdermasterpoaid = New DevExpress.XtraGrid.Columns.GridColumn
        Me.LayoutControlGroupfatca = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.tbPage = New DevExpress.XtraLayout.TabbedControlGroup
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.grpcdslpoadetails = New DevExpress.XtraLayout.LayoutControlGroup
        Me.lblcdslnoofacholdersgrid = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem200 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem
        Me.lblcdslmasterpoagrid = New DevExpress.XtraLayout.LayoutControlItem
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator
        Me.lblcdslpoaid = New DevExpress.XtraLayout.LayoutControlItem
        Me.lblnsdlpoadetgrid = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem
        Me.LayoutControlGroup6 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup8 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.LayoutControlGroup9 = New DevExpress.XtraLayout.LayoutControlGroup
        Me.RepositoryItemDateEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit
        CType(Me.ImageCollection2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup45, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItemuid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblsubbrokvaliddt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Reporejdate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Reporejdate.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBankMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stcLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stcTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.cTxtNsdlStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtCdslStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cTxtLdStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCdslBoId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNsdlBoId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtLdCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leAcType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtClientName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtclientcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.ctxtcdslpoaid.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpcdslpoasetupdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpcdslpoasetupdate.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtcdslsetuppoaid.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtcdslpoagpabpaflag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpcdslpoaeffectivefrom.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpcdslpoaeffectivefrom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpcdslpoaeffectiveupto.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ddpcdslpoaeffectiveupto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtcdslpoaoremarks.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtcdslpoaoperatoracflag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCDSLPOASign.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConcdslmasterpoa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwcdslmasterpoa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repocdslpoaremark, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repocdslmasterpoadel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grConcdslholder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwcdslholder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroupfatca, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbPage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpcdslpoadetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblcdslnoofacholdersgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem200, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblcdslmasterpoagrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblcdslpoaid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblnsdlpoadetgrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit1.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImageCollection2
        '
        Me.ImageCollection2.ImageSize = New System.Drawing.Size(24, 20)
        Me.ImageCollection2.ImageStream = CType(resources.GetObject("ImageCollection2.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        '
        'StyleController
        '
        Me.StyleController.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.StyleController.Appearance.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.StyleController.AppearanceDisabled.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.StyleController.AppearanceDisabled.Options.UseBackColor = True
        Me.StyleController.AppearanceDisabled.Options.UseFont = True
        Me.StyleController.AppearanceDisabled.Options.UseForeColor = True
        Me.StyleController.AppearanceDropDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDown.Options.UseFont = True
        Me.StyleController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.StyleController.AppearanceFocused.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceFocused.Options.UseBackColor = True
        Me.StyleController.AppearanceFocused.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.StyleController.AppearanceReadOnly.Options.UseFont = True
        Me.StyleController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'LayoutControlGroup45
        '
        Me.LayoutControlGroup45.CustomizationFormText = "LayoutControlGroup45"
        Me.LayoutControlGroup45.Location = New System.Drawing.Point(0, 62)
        Me.LayoutControlGroup45.Name = "LayoutControlGroup45"
        Me.LayoutControlGroup45.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup45.Size = New System.Drawing.Size(255, 90)
        Me.LayoutControlGroup45.Text = "FATCA"
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        '
        'LayoutControlItemuid
        '
        Me.LayoutControlItemuid.CustomizationFormText = "Uid"
        Me.LayoutControlItemuid.Location = New System.Drawing.Point(296, 50)
        Me.LayoutControlItemuid.Name = "Uid"
        Me.LayoutControlItemuid.Size = New System.Drawing.Size(30, 23)
        Me.LayoutControlItemuid.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItemuid.TextVisible = False
        '
        'EmptySpaceItem7
        '
        Me.EmptySpaceItem7.AllowHotTrack = False
        Me.EmptySpaceItem7.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem7.Location = New System.Drawing.Point(0, 366)
        Me.EmptySpaceItem7.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem7.Size = New System.Drawing.Size(769, 44)
        Me.EmptySpaceItem7.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.CustomizationFormText = "staffid"
        Me.LayoutControlItem14.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem14.Name = "staffid"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(213, 28)
        Me.LayoutControlItem14.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem14.Text = "staffid"
        Me.LayoutControlItem14.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(38, 18)
        Me.LayoutControlItem14.TextToControlDistance = 5
        '
        'lblsubbrokvaliddt
        '
        Me.lblsubbrokvaliddt.CustomizationFormText = "SUB BROKER VALID DATE"
        Me.lblsubbrokvaliddt.Location = New System.Drawing.Point(0, 0)
        Me.lblsubbrokvaliddt.Name = "lblsubbrokvaliddt"
        Me.lblsubbrokvaliddt.Size = New System.Drawing.Size(880, 28)
        Me.lblsubbrokvaliddt.Text = "SUB BROKER VALID DATE"
        Me.lblsubbrokvaliddt.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblsubbrokvaliddt.TextSize = New System.Drawing.Size(105, 18)
        Me.lblsubbrokvaliddt.TextToControlDistance = 5
        '
        'LayoutControlGroup4
        '
        Me.LayoutControlGroup4.CustomizationFormText = "LayoutControlGroup4"
        Me.LayoutControlGroup4.Location = New System.Drawing.Point(0, 354)
        Me.LayoutControlGroup4.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup4.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup4.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup4.Size = New System.Drawing.Size(285, 230)
        '
        'LayoutControlGroup7
        '
        Me.LayoutControlGroup7.CustomizationFormText = "NSE segment"
        Me.LayoutControlGroup7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup7.Name = "LayoutControlGroup7"
        Me.LayoutControlGroup7.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup7.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup7.Size = New System.Drawing.Size(251, 56)
        Me.LayoutControlGroup7.Text = "NSE segment"
        '
        'DxValidationProvider1
        '
        Me.DxValidationProvider1.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Auto
        '
        'Reporejdate
        '
        Me.Reporejdate.AutoHeight = False
        Me.Reporejdate.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Reporejdate.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Reporejdate.Name = "Reporejdate"
        '
        'brMainMenu
        '
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar2, Me.Bar3})
        Me.brMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.brMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.brMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.brMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Images = Me.imgBankMaster
        Me.brMainMenu.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarStaticItem1, Me.stbarstatus, Me.BarStaticItem2, Me.barStaticItemfrmInwardDate, Me.BarStaticItem3, Me.stbarMaker})
        Me.brMainMenu.MaxItemId = 8
        Me.brMainMenu.StatusBar = Me.Bar3
        '
        'Bar2
        '
        Me.Bar2.BarAppearance.Normal.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar2.BarAppearance.Normal.Options.UseFont = True
        Me.Bar2.BarName = "Tools"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar2.HideWhenMerging = DevExpress.Utils.DefaultBoolean.[False]
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DisableClose = True
        Me.Bar2.OptionsBar.DisableCustomization = True
        Me.Bar2.OptionsBar.DrawDragBorder = False
        Me.Bar2.OptionsBar.MultiLine = True
        Me.Bar2.OptionsBar.RotateWhenVertical = False
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.Text = "Tools"
        '
        'Bar3
        '
        Me.Bar3.BarAppearance.Normal.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar3.BarAppearance.Normal.Options.UseFont = True
        Me.Bar3.BarName = "Status bar"
        Me.Bar3.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Bottom
        Me.Bar3.DockCol = 0
        Me.Bar3.DockRow = 0
        Me.Bar3.DockStyle = DevExpress.XtraBars.BarDockStyle.Bottom
        Me.Bar3.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarStaticItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.stbarstatus), New DevExpress.XtraBars.LinkPersistInfo(Me.BarStaticItem2), New DevExpress.XtraBars.LinkPersistInfo(Me.barStaticItemfrmInwardDate), New DevExpress.XtraBars.LinkPersistInfo(Me.BarStaticItem3), New DevExpress.XtraBars.LinkPersistInfo(Me.stbarMaker)})
        Me.Bar3.OptionsBar.AllowQuickCustomization = False
        Me.Bar3.OptionsBar.DisableClose = True
        Me.Bar3.OptionsBar.DisableCustomization = True
        Me.Bar3.OptionsBar.DrawDragBorder = False
        Me.Bar3.OptionsBar.RotateWhenVertical = False
        Me.Bar3.OptionsBar.UseWholeRow = True
        Me.Bar3.Text = "Status bar"
        '
        'BarStaticItem1
        '
        Me.BarStaticItem1.Caption = "Status"
        Me.BarStaticItem1.Id = 0
        Me.BarStaticItem1.Name = "bsMdiUser"
        '
        'stbarstatus
        '
        Me.stbarstatus.Id = 1
        Me.stbarstatus.Name = "stbarstatus"
        '
        'BarStaticItem2
        '
        Me.BarStaticItem2.Caption = "As on 31:Dec:2003"
        Me.BarStaticItem2.Id = 2
        Me.BarStaticItem2.Name = "bsReportDate"
        '
        'barStaticItemfrmInwardDate
        '
        Me.barStaticItemfrmInwardDate.Id = 3
        Me.barStaticItemfrmInwardDate.Name = "barStaticItemfrmInwardDate"
        '
        'BarStaticItem3
        '
        Me.BarStaticItem3.Caption = "Maker details"
        Me.BarStaticItem3.Id = 4
        Me.BarStaticItem3.Name = "barStaticItemUser"
        '
        'stbarMaker
        '
        Me.stbarMaker.Id = 5
        Me.stbarMaker.Name = "stbarMaker"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(1003, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 535)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(1003, 23)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 506)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1003, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 506)
        '
        'imgBankMaster
        '
        Me.imgBankMaster.ImageStream = CType(resources.GetObject("imgBankMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgBankMaster.Images.SetKeyName(0, "Add")
        Me.imgBankMaster.Images.SetKeyName(1, "Edit")
        Me.imgBankMaster.Images.SetKeyName(2, "Cancel")
        Me.imgBankMaster.Images.SetKeyName(3, "Find")
        Me.imgBankMaster.Images.SetKeyName(4, "Add")
        Me.imgBankMaster.Images.SetKeyName(5, "Close")
        Me.imgBankMaster.Images.SetKeyName(6, "Delete")
        '
        'stcLabelController
        '
        Me.stcLabelController.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.Appearance.Options.UseFont = True
        Me.stcLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stcLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stcLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stcLabelController.AppearanceFocused.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceFocused.Options.UseFont = True
        Me.stcLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'stcTextController
        '
        Me.stcTextController.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.stcTextController.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.Appearance.Options.UseBackColor = True
        Me.stcTextController.Appearance.Options.UseFont = True
        Me.stcTextController.Appearance.Options.UseForeColor = True
        Me.stcTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceDisabled.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stcTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stcTextController.AppearanceDisabled.Options.UseFont = True
        Me.stcTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stcTextController.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceDropDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.AppearanceDropDown.Options.UseBackColor = True
        Me.stcTextController.AppearanceDropDown.Options.UseFont = True
        Me.stcTextController.AppearanceDropDown.Options.UseForeColor = True
        Me.stcTextController.AppearanceDropDownHeader.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.AppearanceDropDownHeader.Options.UseBackColor = True
        Me.stcTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stcTextController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stcTextController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.stcTextController.AppearanceFocused.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stcTextController.AppearanceFocused.Options.UseFont = True
        Me.stcTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stcTextController.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.AppearanceReadOnly.Options.UseBackColor = True
        Me.stcTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stcTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'GroupControl2
        '
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.GroupControl2.Controls.Add(Me.CmdShowSign)
        Me.GroupControl2.Controls.Add(Me.cTxtNsdlStatus)
        Me.GroupControl2.Controls.Add(Me.LblNsdlStatus)
        Me.GroupControl2.Controls.Add(Me.cTxtCdslStatus)
        Me.GroupControl2.Controls.Add(Me.LabelControl106)
        Me.GroupControl2.Controls.Add(Me.cTxtLdStatus)
        Me.GroupControl2.Controls.Add(Me.LabelControl105)
        Me.GroupControl2.Controls.Add(Me.btnTransmitInLD)
        Me.GroupControl2.Controls.Add(Me.ctxtCdslBoId)
        Me.GroupControl2.Controls.Add(Me.LabelControl41)
        Me.GroupControl2.Controls.Add(Me.ctxtNsdlBoId)
        Me.GroupControl2.Controls.Add(Me.LabelControl42)
        Me.GroupControl2.Controls.Add(Me.ctxtLdCode)
        Me.GroupControl2.Controls.Add(Me.LabelControl43)
        Me.GroupControl2.Controls.Add(Me.leAcType)
        Me.GroupControl2.Controls.Add(Me.LabelControl31)
        Me.GroupControl2.Controls.Add(Me.ctxtClientName)
        Me.GroupControl2.Controls.Add(Me.LabelControl10)
        Me.GroupControl2.Controls.Add(Me.ctxtclientcode)
        Me.GroupControl2.Controls.Add(Me.LabelControl9)
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl2.Location = New System.Drawing.Point(0, 29)
        Me.GroupControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(1003, 100)
        Me.GroupControl2.TabIndex = 266
        Me.GroupControl2.Text = "Client details"
        '
        'CmdShowSign
        '
        Me.CmdShowSign.Location = New System.Drawing.Point(680, 72)
        Me.CmdShowSign.Margin = New System.Windows.Forms.Padding(2)
        Me.CmdShowSign.Name = "CmdShowSign"
        Me.CmdShowSign.Size = New System.Drawing.Size(150, 20)
        Me.CmdShowSign.StyleController = Me.stcLabelController
        Me.CmdShowSign.TabIndex = 291
        Me.CmdShowSign.Text = "View Signature"
        '
        'cTxtNsdlStatus
        '
        Me.cTxtNsdlStatus.Location = New System.Drawing.Point(524, 72)
        Me.cTxtNsdlStatus.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtNsdlStatus.Name = "cTxtNsdlStatus"
        Me.cTxtNsdlStatus.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtNsdlStatus.Size = New System.Drawing.Size(152, 18)
        Me.cTxtNsdlStatus.StyleController = Me.stcTextController
        Me.cTxtNsdlStatus.TabIndex = 289
        '
        'LblNsdlStatus
        '
        Me.LblNsdlStatus.Location = New System.Drawing.Point(447, 75)
        Me.LblNsdlStatus.Margin = New System.Windows.Forms.Padding(2)
        Me.LblNsdlStatus.Name = "LblNsdlStatus"
        Me.LblNsdlStatus.Size = New System.Drawing.Size(57, 11)
        Me.LblNsdlStatus.StyleController = Me.stcLabelController
        Me.LblNsdlStatus.TabIndex = 290
        Me.LblNsdlStatus.Text = "NSDL Status"
        '
        'cTxtCdslStatus
        '
        Me.cTxtCdslStatus.Location = New System.Drawing.Point(300, 72)
        Me.cTxtCdslStatus.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtCdslStatus.Name = "cTxtCdslStatus"
        Me.cTxtCdslStatus.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtCdslStatus.Size = New System.Drawing.Size(136, 18)
        Me.cTxtCdslStatus.StyleController = Me.stcTextController
        Me.cTxtCdslStatus.TabIndex = 287
        '
        'LabelControl106
        '
        Me.LabelControl106.Location = New System.Drawing.Point(227, 75)
        Me.LabelControl106.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl106.Name = "LabelControl106"
        Me.LabelControl106.Size = New System.Drawing.Size(57, 11)
        Me.LabelControl106.StyleController = Me.stcLabelController
        Me.LabelControl106.TabIndex = 288
        Me.LabelControl106.Text = "CDSL Status"
        '
        'cTxtLdStatus
        '
        Me.cTxtLdStatus.Location = New System.Drawing.Point(81, 72)
        Me.cTxtLdStatus.Margin = New System.Windows.Forms.Padding(2)
        Me.cTxtLdStatus.Name = "cTxtLdStatus"
        Me.cTxtLdStatus.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.cTxtLdStatus.Size = New System.Drawing.Size(141, 18)
        Me.cTxtLdStatus.StyleController = Me.stcTextController
        Me.cTxtLdStatus.TabIndex = 285
        '
        'LabelControl105
        '
        Me.LabelControl105.Location = New System.Drawing.Point(9, 75)
        Me.LabelControl105.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl105.Name = "LabelControl105"
        Me.LabelControl105.Size = New System.Drawing.Size(50, 11)
        Me.LabelControl105.StyleController = Me.stcLabelController
        Me.LabelControl105.TabIndex = 286
        Me.LabelControl105.Text = "Ld Status"
        '
        'btnTransmitInLD
        '
        Me.btnTransmitInLD.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTransmitInLD.Appearance.Options.UseFont = True
        Me.btnTransmitInLD.Enabled = False
        Me.btnTransmitInLD.Location = New System.Drawing.Point(680, 50)
        Me.btnTransmitInLD.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnTransmitInLD.Name = "btnTransmitInLD"
        Me.btnTransmitInLD.Size = New System.Drawing.Size(150, 20)
        Me.btnTransmitInLD.TabIndex = 22
        Me.btnTransmitInLD.Text = "Resend To LD"
        '
        'ctxtCdslBoId
        '
        Me.ctxtCdslBoId.Location = New System.Drawing.Point(300, 49)
        Me.ctxtCdslBoId.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtCdslBoId.Name = "ctxtCdslBoId"
        Me.ctxtCdslBoId.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtCdslBoId.Properties.Appearance.Options.UseFont = True
        Me.ctxtCdslBoId.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCdslBoId.Size = New System.Drawing.Size(136, 18)
        Me.ctxtCdslBoId.StyleController = Me.stcTextController
        Me.ctxtCdslBoId.TabIndex = 283
        '
        'LabelControl41
        '
        Me.LabelControl41.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl41.Appearance.Options.UseFont = True
        Me.LabelControl41.Location = New System.Drawing.Point(227, 52)
        Me.LabelControl41.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl41.Name = "LabelControl41"
        Me.LabelControl41.Size = New System.Drawing.Size(46, 11)
        Me.LabelControl41.StyleController = Me.stcLabelController
        Me.LabelControl41.TabIndex = 284
        Me.LabelControl41.Text = "Cdsl BoId"
        '
        'ctxtNsdlBoId
        '
        Me.ctxtNsdlBoId.Location = New System.Drawing.Point(524, 49)
        Me.ctxtNsdlBoId.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtNsdlBoId.Name = "ctxtNsdlBoId"
        Me.ctxtNsdlBoId.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtNsdlBoId.Properties.Appearance.Options.UseFont = True
        Me.ctxtNsdlBoId.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtNsdlBoId.Size = New System.Drawing.Size(151, 18)
        Me.ctxtNsdlBoId.StyleController = Me.stcTextController
        Me.ctxtNsdlBoId.TabIndex = 281
        '
        'LabelControl42
        '
        Me.LabelControl42.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl42.Appearance.Options.UseFont = True
        Me.LabelControl42.Location = New System.Drawing.Point(447, 52)
        Me.LabelControl42.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl42.Name = "LabelControl42"
        Me.LabelControl42.Size = New System.Drawing.Size(46, 11)
        Me.LabelControl42.StyleController = Me.stcLabelController
        Me.LabelControl42.TabIndex = 282
        Me.LabelControl42.Text = "Nsdl BoId"
        '
        'ctxtLdCode
        '
        Me.ctxtLdCode.Location = New System.Drawing.Point(81, 49)
        Me.ctxtLdCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtLdCode.Name = "ctxtLdCode"
        Me.ctxtLdCode.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtLdCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtLdCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtLdCode.Size = New System.Drawing.Size(141, 18)
        Me.ctxtLdCode.StyleController = Me.stcTextController
        Me.ctxtLdCode.TabIndex = 279
        '
        'LabelControl43
        '
        Me.LabelControl43.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl43.Appearance.Options.UseFont = True
        Me.LabelControl43.Location = New System.Drawing.Point(9, 52)
        Me.LabelControl43.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl43.Name = "LabelControl43"
        Me.LabelControl43.Size = New System.Drawing.Size(42, 11)
        Me.LabelControl43.StyleController = Me.stcLabelController
        Me.LabelControl43.TabIndex = 280
        Me.LabelControl43.Text = "Ld Code"
        '
        'leAcType
        '
        Me.leAcType.Location = New System.Drawing.Point(81, 25)
        Me.leAcType.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leAcType.MenuManager = Me.brMainMenu
        Me.leAcType.Name = "leAcType"
        Me.leAcType.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leAcType.Properties.Appearance.Options.UseFont = True
        Me.leAcType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leAcType.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.Space)
        Me.leAcType.Properties.NullText = ""
        Me.leAcType.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.leAcType.Size = New System.Drawing.Size(141, 18)
        Me.leAcType.StyleController = Me.stcTextController
        Me.leAcType.TabIndex = 24
        '
        'LabelControl31
        '
        Me.LabelControl31.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl31.Appearance.Options.UseFont = True
        Me.LabelControl31.Location = New System.Drawing.Point(9, 28)
        Me.LabelControl31.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl31.Name = "LabelControl31"
        Me.LabelControl31.Size = New System.Drawing.Size(45, 11)
        Me.LabelControl31.StyleController = Me.stcLabelController
        Me.LabelControl31.TabIndex = 23
        Me.LabelControl31.Text = "Ac Type"
        '
        'ctxtClientName
        '
        Me.ctxtClientName.Location = New System.Drawing.Point(524, 25)
        Me.ctxtClientName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtClientName.Name = "ctxtClientName"
        Me.ctxtClientName.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtClientName.Properties.Appearance.Options.UseFont = True
        Me.ctxtClientName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtClientName.Size = New System.Drawing.Size(306, 18)
        Me.ctxtClientName.StyleController = Me.stcTextController
        Me.ctxtClientName.TabIndex = 13
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Appearance.Options.UseFont = True
        Me.LabelControl10.Location = New System.Drawing.Point(447, 28)
        Me.LabelControl10.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(61, 11)
        Me.LabelControl10.StyleController = Me.stcLabelController
        Me.LabelControl10.TabIndex = 14
        Me.LabelControl10.Text = "Client Name"
        '
        'ctxtclientcode
        '
        Me.ctxtclientcode.Location = New System.Drawing.Point(300, 25)
        Me.ctxtclientcode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtclientcode.Name = "ctxtclientcode"
        Me.ctxtclientcode.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtclientcode.Properties.Appearance.Options.UseFont = True
        Me.ctxtclientcode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtclientcode.Size = New System.Drawing.Size(136, 18)
        Me.ctxtclientcode.StyleController = Me.stcTextController
        Me.ctxtclientcode.TabIndex = 11
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.Location = New System.Drawing.Point(227, 28)
        Me.LabelControl9.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(58, 11)
        Me.LabelControl9.StyleController = Me.stcLabelController
        Me.LabelControl9.TabIndex = 12
        Me.LabelControl9.Text = "Client Code"
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Appearance.Control.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControl1.Appearance.Control.Options.UseFont = True
        Me.LayoutControl1.Appearance.ControlDisabled.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControl1.Appearance.ControlDisabled.Options.UseFont = True
        Me.LayoutControl1.Appearance.ControlFocused.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControl1.Appearance.ControlFocused.Options.UseFont = True
        Me.LayoutControl1.Appearance.DisabledLayoutItem.ForeColor = System.Drawing.Color.Black
        Me.LayoutControl1.Appearance.DisabledLayoutItem.Options.UseForeColor = True
        Me.LayoutControl1.AutoScroll = False
        Me.LayoutControl1.Controls.Add(Me.GroupControl1)
        Me.LayoutControl1.Controls.Add(Me.picCDSLPOASign)
        Me.LayoutControl1.Controls.Add(Me.grConcdslmasterpoa)
        Me.LayoutControl1.Controls.Add(Me.grConcdslholder)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroupfatca})
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 129)
        Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(369, 195, 297, 492)
        Me.LayoutControl1.Root = Me.LayoutControlGroup1
        Me.LayoutControl1.Size = New System.Drawing.Size(1003, 406)
        Me.LayoutControl1.StyleController = Me.StyleController
        Me.LayoutControl1.TabIndex = 267
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'GroupControl1
        '
        Me.GroupControl1.Controls.Add(Me.ctxtcdslpoaid)
        Me.GroupControl1.Controls.Add(Me.LabelControl8)
        Me.GroupControl1.Controls.Add(Me.LabelControl7)
        Me.GroupControl1.Controls.Add(Me.LabelControl6)
        Me.GroupControl1.Controls.Add(Me.LabelControl5)
        Me.GroupControl1.Controls.Add(Me.LabelControl4)
        Me.GroupControl1.Controls.Add(Me.LabelControl3)
        Me.GroupControl1.Controls.Add(Me.LabelControl2)
        Me.GroupControl1.Controls.Add(Me.LabelControl1)
        Me.GroupControl1.Controls.Add(Me.ddpcdslpoasetupdate)
        Me.GroupControl1.Controls.Add(Me.ctxtcdslsetuppoaid)
        Me.GroupControl1.Controls.Add(Me.ctxtcdslpoagpabpaflag)
        Me.GroupControl1.Controls.Add(Me.ddpcdslpoaeffectivefrom)
        Me.GroupControl1.Controls.Add(Me.ddpcdslpoaeffectiveupto)
        Me.GroupControl1.Controls.Add(Me.ctxtcdslpoaoremarks)
        Me.GroupControl1.Controls.Add(Me.ctxtcdslpoaoperatoracflag)
        Me.GroupControl1.Location = New System.Drawing.Point(8, 46)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(978, 110)
        Me.GroupControl1.TabIndex = 728
        '
        'ctxtcdslpoaid
        '
        Me.ctxtcdslpoaid.Location = New System.Drawing.Point(120, 28)
        Me.ctxtcdslpoaid.MenuManager = Me.brMainMenu
        Me.ctxtcdslpoaid.Name = "ctxtcdslpoaid"
        Me.ctxtcdslpoaid.Properties.Appearance.BackColor = System.Drawing.Color.Gold
        Me.ctxtcdslpoaid.Properties.Appearance.Options.UseBackColor = True
        Me.ctxtcdslpoaid.Size = New System.Drawing.Size(181, 18)
        Me.ctxtcdslpoaid.StyleController = Me.stcTextController
        Me.ctxtcdslpoaid.TabIndex = 16
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Location = New System.Drawing.Point(320, 84)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(43, 11)
        Me.LabelControl8.StyleController = Me.stcLabelController
        Me.LabelControl8.TabIndex = 15
        Me.LabelControl8.Text = "Remarks"
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Location = New System.Drawing.Point(15, 85)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(91, 11)
        Me.LabelControl7.StyleController = Me.stcLabelController
        Me.LabelControl7.TabIndex = 14
        Me.LabelControl7.Text = "Operator A/c Flag"
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Location = New System.Drawing.Point(635, 55)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(13, 11)
        Me.LabelControl6.StyleController = Me.stcLabelController
        Me.LabelControl6.TabIndex = 13
        Me.LabelControl6.Text = "Upto"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Location = New System.Drawing.Point(319, 58)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(75, 11)
        Me.LabelControl5.StyleController = Me.stcLabelController
        Me.LabelControl5.TabIndex = 12
        Me.LabelControl5.Text = "POA GPA/BPA"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Appearance.Options.UseFont = True
        Me.LabelControl4.Location = New System.Drawing.Point(15, 57)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(92, 11)
        Me.LabelControl4.StyleController = Me.stcLabelController
        Me.LabelControl4.TabIndex = 11
        Me.LabelControl4.Text = "POA Master Flag"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Appearance.Options.UseFont = True
        Me.LabelControl3.Location = New System.Drawing.Point(635, 31)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(11, 11)
        Me.LabelControl3.StyleController = Me.stcLabelController
        Me.LabelControl3.TabIndex = 10
        Me.LabelControl3.Text = "To"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Appearance.Options.UseFont = True
        Me.LabelControl2.Location = New System.Drawing.Point(319, 31)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(75, 11)
        Me.LabelControl2.StyleController = Me.stcLabelController
        Me.LabelControl2.TabIndex = 9
        Me.LabelControl2.Text = "Setup Poa Id"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Appearance.Options.UseFont = True
        Me.LabelControl1.Location = New System.Drawing.Point(15, 30)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(36, 11)
        Me.LabelControl1.StyleController = Me.stcLabelController
        Me.LabelControl1.TabIndex = 8
        Me.LabelControl1.Text = "Poa Id"
        '
        'ddpcdslpoasetupdate
        '
        Me.ddpcdslpoasetupdate.EditValue = Nothing
        Me.ddpcdslpoasetupdate.Enabled = False
        Me.ddpcdslpoasetupdate.Location = New System.Drawing.Point(418, 28)
        Me.ddpcdslpoasetupdate.Margin = New System.Windows.Forms.Padding(2)
        Me.ddpcdslpoasetupdate.Name = "ddpcdslpoasetupdate"
        Me.ddpcdslpoasetupdate.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpcdslpoasetupdate.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpcdslpoasetupdate.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpcdslpoasetupdate.Size = New System.Drawing.Size(182, 18)
        Me.ddpcdslpoasetupdate.StyleController = Me.stcTextController
        Me.ddpcdslpoasetupdate.TabIndex = 1
        Me.ddpcdslpoasetupdate.Tag = "setupDATE"
        '
        'ctxtcdslsetuppoaid
        '
        Me.ctxtcdslsetuppoaid.Enabled = False
        Me.ctxtcdslsetuppoaid.Location = New System.Drawing.Point(695, 27)
        Me.ctxtcdslsetuppoaid.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtcdslsetuppoaid.Name = "ctxtcdslsetuppoaid"
        Me.ctxtcdslsetuppoaid.Properties.Tag = "IDENTICA"
        Me.ctxtcdslsetuppoaid.Size = New System.Drawing.Size(195, 18)
        Me.ctxtcdslsetuppoaid.StyleController = Me.stcTextController
        Me.ctxtcdslsetuppoaid.TabIndex = 2
        Me.ctxtcdslsetuppoaid.Tag = "setupDELIVERYWITHPAY"
        '
        'ctxtcdslpoagpabpaflag
        '
        Me.ctxtcdslpoagpabpaflag.Enabled = False
        Me.ctxtcdslpoagpabpaflag.Location = New System.Drawing.Point(120, 55)
        Me.ctxtcdslpoagpabpaflag.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtcdslpoagpabpaflag.Name = "ctxtcdslpoagpabpaflag"
        Me.ctxtcdslpoagpabpaflag.Properties.Tag = "D/C/N"
        Me.ctxtcdslpoagpabpaflag.Size = New System.Drawing.Size(181, 18)
        Me.ctxtcdslpoagpabpaflag.StyleController = Me.stcTextController
        Me.ctxtcdslpoagpabpaflag.TabIndex = 3
        Me.ctxtcdslpoagpabpaflag.Tag = "D/C/N"
        '
        'ddpcdslpoaeffectivefrom
        '
        Me.ddpcdslpoaeffectivefrom.EditValue = Nothing
        Me.ddpcdslpoaeffectivefrom.Enabled = False
        Me.ddpcdslpoaeffectivefrom.Location = New System.Drawing.Point(418, 54)
        Me.ddpcdslpoaeffectivefrom.Margin = New System.Windows.Forms.Padding(2)
        Me.ddpcdslpoaeffectivefrom.Name = "ddpcdslpoaeffectivefrom"
        Me.ddpcdslpoaeffectivefrom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpcdslpoaeffectivefrom.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpcdslpoaeffectivefrom.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.ddpcdslpoaeffectivefrom.Size = New System.Drawing.Size(182, 18)
        Me.ddpcdslpoaeffectivefrom.StyleController = Me.stcTextController
        Me.ddpcdslpoaeffectivefrom.TabIndex = 4
        Me.ddpcdslpoaeffectivefrom.Tag = "From_Effect_From"
        '
        'ddpcdslpoaeffectiveupto
        '
        Me.ddpcdslpoaeffectiveupto.EditValue = Nothing
        Me.ddpcdslpoaeffectiveupto.Enabled = False
        Me.ddpcdslpoaeffectiveupto.Location = New System.Drawing.Point(696, 54)
        Me.ddpcdslpoaeffectiveupto.Margin = New System.Windows.Forms.Padding(2)
        Me.ddpcdslpoaeffectiveupto.Name = "ddpcdslpoaeffectiveupto"
        Me.ddpcdslpoaeffectiveupto.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ddpcdslpoaeffectiveupto.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.ddpcdslpoaeffectiveupto.Size = New System.Drawing.Size(194, 18)
        Me.ddpcdslpoaeffectiveupto.StyleController = Me.stcTextController
        Me.ddpcdslpoaeffectiveupto.TabIndex = 5
        Me.ddpcdslpoaeffectiveupto.Tag = "From_Effect_UPTO"
        '
        'ctxtcdslpoaoremarks
        '
        Me.ctxtcdslpoaoremarks.Enabled = False
        Me.ctxtcdslpoaoremarks.Location = New System.Drawing.Point(418, 82)
        Me.ctxtcdslpoaoremarks.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtcdslpoaoremarks.Name = "ctxtcdslpoaoremarks"
        Me.ctxtcdslpoaoremarks.Properties.Tag = "IDENTICA"
        Me.ctxtcdslpoaoremarks.Size = New System.Drawing.Size(472, 18)
        Me.ctxtcdslpoaoremarks.StyleController = Me.stcTextController
        Me.ctxtcdslpoaoremarks.TabIndex = 7
        Me.ctxtcdslpoaoremarks.Tag = "BENEFICIARY_NAME"
        '
        'ctxtcdslpoaoperatoracflag
        '
        Me.ctxtcdslpoaoperatoracflag.Enabled = False
        Me.ctxtcdslpoaoperatoracflag.Location = New System.Drawing.Point(120, 82)
        Me.ctxtcdslpoaoperatoracflag.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtcdslpoaoperatoracflag.Name = "ctxtcdslpoaoperatoracflag"
        Me.ctxtcdslpoaoperatoracflag.Properties.Tag = "CDSL_CM_ID"
        Me.ctxtcdslpoaoperatoracflag.Size = New System.Drawing.Size(181, 18)
        Me.ctxtcdslpoaoperatoracflag.StyleController = Me.stcTextController
        Me.ctxtcdslpoaoperatoracflag.TabIndex = 6
        Me.ctxtcdslpoaoperatoracflag.Tag = "POA_CDSL_CM_ID"
        '
        'picCDSLPOASign
        '
        Me.picCDSLPOASign.Location = New System.Drawing.Point(8, 160)
        Me.picCDSLPOASign.Margin = New System.Windows.Forms.Padding(2)
        Me.picCDSLPOASign.Name = "picCDSLPOASign"
        Me.picCDSLPOASign.Properties.ShowMenu = False
        Me.picCDSLPOASign.Size = New System.Drawing.Size(287, 119)
        Me.picCDSLPOASign.StyleController = Me.LayoutControl1
        Me.picCDSLPOASign.TabIndex = 727
        '
        'grConcdslmasterpoa
        '
        Me.grConcdslmasterpoa.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConcdslmasterpoa.Location = New System.Drawing.Point(8, 297)
        Me.grConcdslmasterpoa.MainView = Me.grvwcdslmasterpoa
        Me.grConcdslmasterpoa.Margin = New System.Windows.Forms.Padding(2)
        Me.grConcdslmasterpoa.Name = "grConcdslmasterpoa"
        Me.grConcdslmasterpoa.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.Repocdslpoaremark, Me.Repocdslmasterpoadel, Me.RepositoryItemComboBox1})
        Me.grConcdslmasterpoa.Size = New System.Drawing.Size(978, 97)
        Me.grConcdslmasterpoa.TabIndex = 8
        Me.grConcdslmasterpoa.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwcdslmasterpoa})
        '
        'grvwcdslmasterpoa
        '
        Me.grvwcdslmasterpoa.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.grcolmasterpoaholder, Me.grcolmasterpoaid, Me.grcolmasterpoaname, Me.GridColumn152, Me.GridColumn151, Me.GridColumn53, Me.GridColumn150, Me.GridColumn149, Me.GridColumn148, Me.Remarks, Me.GridColumn1, Me.DEL})
        Me.grvwcdslmasterpoa.GridControl = Me.grConcdslmasterpoa
        Me.grvwcdslmasterpoa.Name = "grvwcdslmasterpoa"
        Me.grvwcdslmasterpoa.OptionsBehavior.Editable = False
        Me.grvwcdslmasterpoa.OptionsView.ShowGroupPanel = False
        '
        'grcolmasterpoaholder
        '
        Me.grcolmasterpoaholder.AppearanceCell.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grcolmasterpoaholder.AppearanceCell.Options.UseFont = True
        Me.grcolmasterpoaholder.Caption = "S/J"
        Me.grcolmasterpoaholder.FieldName = "cd_failrea_poa_det_holder"
        Me.grcolmasterpoaholder.Name = "grcolmasterpoaholder"
        Me.grcolmasterpoaholder.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.grcolmasterpoaholder.Visible = True
        Me.grcolmasterpoaholder.VisibleIndex = 0
        Me.grcolmasterpoaholder.Width = 28
        '
        'grcolmasterpoaid
        '
        Me.grcolmasterpoaid.AppearanceCell.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grcolmasterpoaid.AppearanceCell.Options.UseFont = True
        Me.grcolmasterpoaid.Caption = "Poa Id"
        Me.grcolmasterpoaid.FieldName = "POA_DMAT_CM_Id"
        Me.grcolmasterpoaid.Name = "grcolmasterpoaid"
        Me.grcolmasterpoaid.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.grcolmasterpoaid.Visible = True
        Me.grcolmasterpoaid.VisibleIndex = 1
        Me.grcolmasterpoaid.Width = 200
        '
        'grcolmasterpoaname
        '
        Me.grcolmasterpoaname.AppearanceCell.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grcolmasterpoaname.AppearanceCell.Options.UseFont = True
        Me.grcolmasterpoaname.Caption = "Poa Name"
        Me.grcolmasterpoaname.FieldName = "Name"
        Me.grcolmasterpoaname.Name = "grcolmasterpoaname"
        Me.grcolmasterpoaname.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.grcolmasterpoaname.Visible = True
        Me.grcolmasterpoaname.VisibleIndex = 2
        Me.grcolmasterpoaname.Width = 57
        '
        'GridColumn152
        '
        Me.GridColumn152.AppearanceCell.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn152.AppearanceCell.Options.UseFont = True
        Me.GridColumn152.Caption = "Cm Id"
        Me.GridColumn152.FieldName = "POA_CDSL_CM_ID"
        Me.GridColumn152.Name = "GridColumn152"
        Me.GridColumn152.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn152.Visible = True
        Me.GridColumn152.VisibleIndex = 3
        Me.GridColumn152.Width = 85
        '
        'GridColumn151
        '
        Me.GridColumn151.AppearanceCell.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn151.AppearanceCell.Options.UseFont = True
        Me.GridColumn151.Caption = "Dpid"
        Me.GridColumn151.FieldName = "POA_CDSL_DPID"
        Me.GridColumn151.Name = "GridColumn151"
        Me.GridColumn151.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn151.Visible = True
        Me.GridColumn151.VisibleIndex = 4
        Me.GridColumn151.Width = 85
        '
        'GridColumn53
        '
        Me.GridColumn53.AppearanceCell.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn53.AppearanceCell.Options.UseFont = True
        Me.GridColumn53.Caption = "Dp Id"
        Me.GridColumn53.FieldName = "POA_NSDL_DP_ID"
        Me.GridColumn53.Name = "GridColumn53"
        Me.GridColumn53.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn53.Visible = True
        Me.GridColumn53.VisibleIndex = 5
        Me.GridColumn53.Width = 85
        '
        'GridColumn150
        '
        Me.GridColumn150.AppearanceCell.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn150.AppearanceCell.Options.UseFont = True
        Me.GridColumn150.Caption = "Cm Id"
        Me.GridColumn150.FieldName = "POA_NSDL_CM_ID"
        Me.GridColumn150.Name = "GridColumn150"
        Me.GridColumn150.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn150.Visible = True
        Me.GridColumn150.VisibleIndex = 6
        Me.GridColumn150.Width = 57
        '
        'GridColumn149
        '
        Me.GridColumn149.AppearanceCell.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn149.AppearanceCell.Options.UseFont = True
        Me.GridColumn149.Caption = "Dpm Id"
        Me.GridColumn149.FieldName = "POA_NSDL_DPM_id"
        Me.GridColumn149.Name = "GridColumn149"
        Me.GridColumn149.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn149.Visible = True
        Me.GridColumn149.VisibleIndex = 7
        Me.GridColumn149.Width = 114
        '
        'GridColumn148
        '
        Me.GridColumn148.AppearanceCell.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridColumn148.AppearanceCell.Options.UseFont = True
        Me.GridColumn148.Caption = "Bo Id"
        Me.GridColumn148.FieldName = "POA_NSDL_BOID"
        Me.GridColumn148.Name = "GridColumn148"
        Me.GridColumn148.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn148.Visible = True
        Me.GridColumn148.VisibleIndex = 8
        Me.GridColumn148.Width = 57
        '
        'Remarks
        '
        Me.Remarks.AppearanceCell.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Remarks.AppearanceCell.Options.UseFont = True
        Me.Remarks.Caption = "Remarks"
        Me.Remarks.ColumnEdit = Me.Repocdslpoaremark
        Me.Remarks.FieldName = "Remarks"
        Me.Remarks.Name = "Remarks"
        Me.Remarks.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.Remarks.Visible = True
        Me.Remarks.VisibleIndex = 9
        Me.Remarks.Width = 85
        '
        'Repocdslpoaremark
        '
        Me.Repocdslpoaremark.AutoHeight = False
        Me.Repocdslpoaremark.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.Repocdslpoaremark.MaxLength = 50
        Me.Repocdslpoaremark.Name = "Repocdslpoaremark"
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Status"
        Me.GridColumn1.ColumnEdit = Me.RepositoryItemComboBox1
        Me.GridColumn1.FieldName = "IsActive"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 10
        '
        'RepositoryItemComboBox1
        '
        Me.RepositoryItemComboBox1.AutoHeight = False
        Me.RepositoryItemComboBox1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemComboBox1.Items.AddRange(New Object() {"N/A", "Pending", "SJ", "AC"})
        Me.RepositoryItemComboBox1.Name = "RepositoryItemComboBox1"
        '
        'DEL
        '
        Me.DEL.AppearanceCell.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DEL.AppearanceCell.Options.UseFont = True
        Me.DEL.Caption = "DEL"
        Me.DEL.FieldName = "DEL"
        Me.DEL.Name = "DEL"
        Me.DEL.Visible = True
        Me.DEL.VisibleIndex = 11
        Me.DEL.Width = 20
        '
        'Repocdslmasterpoadel
        '
        Me.Repocdslmasterpoadel.AutoHeight = False
        Me.Repocdslmasterpoadel.Caption = "Del"
        Me.Repocdslmasterpoadel.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.Repocdslmasterpoadel.Name = "Repocdslmasterpoadel"
        '
        'grConcdslholder
        '
        Me.grConcdslholder.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConcdslholder.Location = New System.Drawing.Point(299, 174)
        Me.grConcdslholder.MainView = Me.grvwcdslholder
        Me.grConcdslholder.Margin = New System.Windows.Forms.Padding(2)
        Me.grConcdslholder.Name = "grConcdslholder"
        Me.grConcdslholder.Size = New System.Drawing.Size(687, 105)
        Me.grConcdslholder.TabIndex = 9
        Me.grConcdslholder.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwcdslholder})
        '
        'grvwcdslholder
        '
        Me.grvwcdslholder.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.grcolholderno, Me.grcolholdername, Me.grcolholdermasterpoaid})
        Me.grvwcdslholder.GridControl = Me.grConcdslholder
        Me.grvwcdslholder.Name = "grvwcdslholder"
        Me.grvwcdslholder.OptionsBehavior.Editable = False
        Me.grvwcdslholder.OptionsView.ShowGroupPanel = False
        '
        'grcolholderno
        '
        Me.grcolholderno.Caption = "S-No"
        Me.grcolholderno.FieldName = "cd_failrea_poa_det_slno"
        Me.grcolholderno.Name = "grcolholderno"
        Me.grcolholderno.Visible = True
        Me.grcolholderno.VisibleIndex = 0
        Me.grcolholderno.Width = 25
        '
        'grcolholdername
        '
        Me.grcolholdername.Caption = "Holders Name"
        Me.grcolholdername.FieldName = "cd_poa_det_hldnam"
        Me.grcolholdername.Name = "grcolholdername"
        Me.grcolholdername.Visible = True
        Me.grcolholdername.VisibleIndex = 1
        Me.grcolholdername.Width = 209
        '
        'grcolholdermasterpoaid
        '
        Me.grcolholdermasterpoaid.Caption = "Poa Id"
        Me.grcolholdermasterpoaid.FieldName = "cd_ACID_POA_DET"
        Me.grcolholdermasterpoaid.Name = "grcolholdermasterpoaid"
        Me.grcolholdermasterpoaid.Visible = True
        Me.grcolholdermasterpoaid.VisibleIndex = 2
        Me.grcolholdermasterpoaid.Width = 218
        '
        'LayoutControlGroupfatca
        '
        Me.LayoutControlGroupfatca.CustomizationFormText = "FATCA"
        Me.LayoutControlGroupfatca.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroupfatca.Name = "LayoutControlGroup46"
        Me.LayoutControlGroupfatca.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroupfatca.Size = New System.Drawing.Size(962, 547)
        Me.LayoutControlGroupfatca.Text = "FATCA"
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LayoutControlGroup1.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup1.CustomizationFormText = "Root"
        Me.LayoutControlGroup1.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.LayoutControlGroup1.GroupBordersVisible = False
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.tbPage})
        Me.LayoutControlGroup1.Name = "Root"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 5, 0, 0)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(1003, 406)
        Me.LayoutControlGroup1.TextVisible = False
        '
        'tbPage
        '
        Me.tbPage.AppearanceGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPage.AppearanceGroup.Options.UseFont = True
        Me.tbPage.AppearanceItemCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPage.AppearanceItemCaption.Options.UseFont = True
        Me.tbPage.AppearanceTabPage.Header.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbPage.AppearanceTabPage.Header.Options.UseFont = True
        Me.tbPage.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.tbPage.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.tbPage.AppearanceTabPage.PageClient.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!)
        Me.tbPage.AppearanceTabPage.PageClient.Options.UseFont = True
        Me.tbPage.CustomizationFormText = "Page Control"
        Me.tbPage.HeaderOrientation = DevExpress.XtraTab.TabOrientation.Horizontal
        Me.tbPage.Location = New System.Drawing.Point(0, 0)
        Me.tbPage.MultiLine = DevExpress.Utils.DefaultBoolean.[True]
        Me.tbPage.Name = "Page Control"
        Me.tbPage.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.tbPage.SelectedTabPage = Me.LayoutControlGroup2
        Me.tbPage.Size = New System.Drawing.Size(998, 406)
        Me.tbPage.Spacing = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.tbPage.TabPages.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlGroup2})
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.CustomizationFormText = "CDSL POA Master Details"
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.grpcdslpoadetails})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup7"
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(992, 380)
        Me.LayoutControlGroup2.Text = "CDSL POA Master Details"
        '
        'grpcdslpoadetails
        '
        Me.grpcdslpoadetails.AppearanceItemCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpcdslpoadetails.AppearanceItemCaption.Options.UseFont = True
        Me.grpcdslpoadetails.CustomizationFormText = "grpcdslpoadetails"
        Me.grpcdslpoadetails.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lblcdslnoofacholdersgrid, Me.LayoutControlItem200, Me.LayoutControlItem2, Me.lblcdslmasterpoagrid})
        Me.grpcdslpoadetails.Location = New System.Drawing.Point(0, 0)
        Me.grpcdslpoadetails.Name = "grpcdslpoadetails"
        Me.grpcdslpoadetails.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.grpcdslpoadetails.Size = New System.Drawing.Size(992, 380)
        Me.grpcdslpoadetails.Text = "CDSL poa Details"
        '
        'lblcdslnoofacholdersgrid
        '
        Me.lblcdslnoofacholdersgrid.AppearanceItemCaption.BorderColor = System.Drawing.Color.Black
        Me.lblcdslnoofacholdersgrid.AppearanceItemCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold)
        Me.lblcdslnoofacholdersgrid.AppearanceItemCaption.Options.UseBorderColor = True
        Me.lblcdslnoofacholdersgrid.AppearanceItemCaption.Options.UseFont = True
        Me.lblcdslnoofacholdersgrid.AppearanceItemCaption.Options.UseTextOptions = True
        Me.lblcdslnoofacholdersgrid.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblcdslnoofacholdersgrid.Control = Me.grConcdslholder
        Me.lblcdslnoofacholdersgrid.CustomizationFormText = "No. of holders "
        Me.lblcdslnoofacholdersgrid.Location = New System.Drawing.Point(291, 114)
        Me.lblcdslnoofacholdersgrid.Name = "No. of holders "
        Me.lblcdslnoofacholdersgrid.Size = New System.Drawing.Size(691, 123)
        Me.lblcdslnoofacholdersgrid.Text = "Holders details"
        Me.lblcdslnoofacholdersgrid.TextLocation = DevExpress.Utils.Locations.Top
        Me.lblcdslnoofacholdersgrid.TextSize = New System.Drawing.Size(162, 11)
        '
        'LayoutControlItem200
        '
        Me.LayoutControlItem200.Control = Me.picCDSLPOASign
        Me.LayoutControlItem200.CustomizationFormText = "CDSL application form"
        Me.LayoutControlItem200.Location = New System.Drawing.Point(0, 114)
        Me.LayoutControlItem200.Name = "CDSL application form"
        Me.LayoutControlItem200.Size = New System.Drawing.Size(291, 123)
        Me.LayoutControlItem200.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem200.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.GroupControl1
        Me.LayoutControlItem2.CustomizationFormText = "LayoutControlItem2"
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(982, 114)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem2.TextVisible = False
        '
        'lblcdslmasterpoagrid
        '
        Me.lblcdslmasterpoagrid.AppearanceItemCaption.BorderColor = System.Drawing.Color.Black
        Me.lblcdslmasterpoagrid.AppearanceItemCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold)
        Me.lblcdslmasterpoagrid.AppearanceItemCaption.Options.UseBorderColor = True
        Me.lblcdslmasterpoagrid.AppearanceItemCaption.Options.UseFont = True
        Me.lblcdslmasterpoagrid.AppearanceItemCaption.Options.UseTextOptions = True
        Me.lblcdslmasterpoagrid.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblcdslmasterpoagrid.Control = Me.grConcdslmasterpoa
        Me.lblcdslmasterpoagrid.CustomizationFormText = "CDSL poa"
        Me.lblcdslmasterpoagrid.Location = New System.Drawing.Point(0, 237)
        Me.lblcdslmasterpoagrid.Name = "CDSL poa"
        Me.lblcdslmasterpoagrid.Size = New System.Drawing.Size(982, 115)
        Me.lblcdslmasterpoagrid.Text = "CDSL POA Details"
        Me.lblcdslmasterpoagrid.TextLocation = DevExpress.Utils.Locations.Top
        Me.lblcdslmasterpoagrid.TextSize = New System.Drawing.Size(162, 11)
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
        Me.DNFillDisplay.Location = New System.Drawing.Point(813, 1)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(181, 25)
        Me.DNFillDisplay.TabIndex = 276
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.[End]
        Me.DNFillDisplay.TextStringFormat = "Form {0} of {1}"
        Me.DNFillDisplay.Visible = False
        '
        'lblcdslpoaid
        '
        Me.lblcdslpoaid.CustomizationFormText = "Poa ID"
        Me.lblcdslpoaid.Location = New System.Drawing.Point(91, 0)
        Me.lblcdslpoaid.Name = "Poa ID"
        Me.lblcdslpoaid.Size = New System.Drawing.Size(121, 24)
        Me.lblcdslpoaid.Text = "Poa ID"
        Me.lblcdslpoaid.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.lblcdslpoaid.TextSize = New System.Drawing.Size(54, 18)
        Me.lblcdslpoaid.TextToControlDistance = 5
        '
        'lblnsdlpoadetgrid
        '
        Me.lblnsdlpoadetgrid.AppearanceItemCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold)
        Me.lblnsdlpoadetgrid.AppearanceItemCaption.Options.UseFont = True
        Me.lblnsdlpoadetgrid.AppearanceItemCaption.Options.UseTextOptions = True
        Me.lblnsdlpoadetgrid.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.lblnsdlpoadetgrid.CustomizationFormText = "NSDL poa details"
        Me.lblnsdlpoadetgrid.Location = New System.Drawing.Point(0, 0)
        Me.lblnsdlpoadetgrid.Name = "NSDL poa details"
        Me.lblnsdlpoadetgrid.Size = New System.Drawing.Size(963, 154)
        Me.lblnsdlpoadetgrid.Text = "NSDL POA Details"
        Me.lblnsdlpoadetgrid.TextLocation = DevExpress.Utils.Locations.Top
        Me.lblnsdlpoadetgrid.TextSize = New System.Drawing.Size(108, 13)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.CustomizationFormText = "Uid"
        Me.LayoutControlItem5.Location = New System.Drawing.Point(296, 50)
        Me.LayoutControlItem5.Name = "Uid"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(30, 23)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.CustomizationFormText = "EmptySpaceItem3"
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(0, 366)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(769, 44)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.CustomizationFormText = "staffid"
        Me.LayoutControlItem6.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem6.Name = "staffid"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(213, 28)
        Me.LayoutControlItem6.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem6.Text = "staffid"
        Me.LayoutControlItem6.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(38, 18)
        Me.LayoutControlItem6.TextToControlDistance = 5
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.CustomizationFormText = "SUB BROKER VALID DATE"
        Me.LayoutControlItem7.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem7.Name = "lblsubbrokvaliddt"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(880, 28)
        Me.LayoutControlItem7.Text = "SUB BROKER VALID DATE"
        Me.LayoutControlItem7.TextAlignMode = DevExpress.XtraLayout.TextAlignModeItem.CustomSize
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(105, 18)
        Me.LayoutControlItem7.TextToControlDistance = 5
        '
        'LayoutControlGroup6
        '
        Me.LayoutControlGroup6.CustomizationFormText = "LayoutControlGroup4"
        Me.LayoutControlGroup6.Location = New System.Drawing.Point(0, 354)
        Me.LayoutControlGroup6.Name = "LayoutControlGroup4"
        Me.LayoutControlGroup6.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup6.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup6.Size = New System.Drawing.Size(285, 230)
        '
        'LayoutControlGroup8
        '
        Me.LayoutControlGroup8.CustomizationFormText = "NSE segment"
        Me.LayoutControlGroup8.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup8.Name = "LayoutControlGroup7"
        Me.LayoutControlGroup8.OptionsItemText.TextToControlDistance = 5
        Me.LayoutControlGroup8.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup8.Size = New System.Drawing.Size(251, 56)
        Me.LayoutControlGroup8.Text = "NSE segment"
        '
        'LayoutControlGroup9
        '
        Me.LayoutControlGroup9.CustomizationFormText = "LayoutControlGroup45"
        Me.LayoutControlGroup9.Location = New System.Drawing.Point(0, 62)
        Me.LayoutControlGroup9.Name = "LayoutControlGroup45"
        Me.LayoutControlGroup9.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup9.Size = New System.Drawing.Size(255, 90)
        Me.LayoutControlGroup9.Text = "FATCA"
        '
        'RepositoryItemDateEdit1
        '
        Me.RepositoryItemDateEdit1.AutoHeight = False
        Me.RepositoryItemDateEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemDateEdit1.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemDateEdit1.Name = "RepositoryItemDateEdit1"
        '
        'frmPOAmodification
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1003, 558)
        Me.Controls.Add(Me.DNFillDisplay)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.GroupControl2)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MaximizeBox = False
        Me.Name = "CDSLpoamodification"
        Me.Text = "POA Details"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.ImageCollection2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StyleController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup45, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItemuid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblsubbrokvaliddt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Reporejdate.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Reporejdate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgBankMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stcLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stcTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.cTxtNsdlStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtCdslStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cTxtLdStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCdslBoId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNsdlBoId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtLdCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leAcType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtClientName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtclientcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.ctxtcdslpoaid.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpcdslpoasetupdate.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpcdslpoasetupdate.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtcdslsetuppoaid.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtcdslpoagpabpaflag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpcdslpoaeffectivefrom.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpcdslpoaeffectivefrom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpcdslpoaeffectiveupto.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ddpcdslpoaeffectiveupto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtcdslpoaoremarks.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtcdslpoaoperatoracflag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCDSLPOASign.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConcdslmasterpoa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwcdslmasterpoa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repocdslpoaremark, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemComboBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repocdslmasterpoadel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grConcdslholder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwcdslholder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroupfatca, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbPage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpcdslpoadetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblcdslnoofacholdersgrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem200, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblcdslmasterpoagrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblcdslpoaid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblnsdlpoadetgrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit1.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
