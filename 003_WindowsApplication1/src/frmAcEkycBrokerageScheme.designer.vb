Partial Class frmAcEkycBrokerageScheme
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAcEkycBrokerageScheme))
        Me.StyleController1 = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.Bar3 = New DevExpress.XtraBars.Bar()
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.BarDockControl11 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl12 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl13 = New DevExpress.XtraBars.BarDockControl()
        Me.BarDockControl14 = New DevExpress.XtraBars.BarDockControl()
        Me.BarStaticItem1 = New DevExpress.XtraBars.BarStaticItem()
        Me.stbarstatus = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem2 = New DevExpress.XtraBars.BarStaticItem()
        Me.barStaticItemfrmInwardDate = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem3 = New DevExpress.XtraBars.BarStaticItem()
        Me.stbarMaker = New DevExpress.XtraBars.BarStaticItem()
        Me.lefirmname = New DevExpress.XtraEditors.LookUpEdit()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.leDpSchemeCode = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtSchemeCode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtSchemeDesc = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAmc = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtOptiondesc = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtCurrencydesc = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtDeliverydesc = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtIntradaydesc = New DevExpress.XtraEditors.TextEdit()
        Me.leIntraday = New DevExpress.XtraEditors.LookUpEdit()
        Me.leDelivery = New DevExpress.XtraEditors.LookUpEdit()
        Me.leOption = New DevExpress.XtraEditors.LookUpEdit()
        Me.leCurrency = New DevExpress.XtraEditors.LookUpEdit()
        Me.leMFO = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtMFOdesc = New DevExpress.XtraEditors.TextEdit()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.imgBrokSchemeMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.lefuture = New DevExpress.XtraEditors.LookUpEdit()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ctxtfuturedescription = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lefirmname.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.leDpSchemeCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtSchemeCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtSchemeDesc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAmc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtOptiondesc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCurrencydesc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtDeliverydesc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtIntradaydesc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leIntraday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leDelivery.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leOption.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leCurrency.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leMFO.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtMFOdesc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgBrokSchemeMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lefuture.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtfuturedescription.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StyleController1
        '
        Me.StyleController1.Appearance.Font = New System.Drawing.Font(Global.A.ProtectedStrings.GetString(131162), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StyleController1.Appearance.Options.UseFont = True
        Me.StyleController1.AppearanceDisabled.Font = New System.Drawing.Font(Global.A.ProtectedStrings.GetString(131162), 9.0!)
        Me.StyleController1.AppearanceDisabled.Options.UseFont = True
        Me.StyleController1.AppearanceDropDown.Font = New System.Drawing.Font(Global.A.ProtectedStrings.GetString(131162), 9.0!)
        Me.StyleController1.AppearanceDropDown.Options.UseFont = True
        Me.StyleController1.AppearanceDropDownHeader.Font = New System.Drawing.Font(Global.A.ProtectedStrings.GetString(131162), 9.0!)
        Me.StyleController1.AppearanceDropDownHeader.Options.UseFont = True
        Me.StyleController1.AppearanceFocused.Font = New System.Drawing.Font(Global.A.ProtectedStrings.GetString(131162), 9.0!)
        Me.StyleController1.AppearanceFocused.Options.UseFont = True
        Me.StyleController1.AppearanceReadOnly.Font = New System.Drawing.Font(Global.A.ProtectedStrings.GetString(131162), 9.0!)
        Me.StyleController1.AppearanceReadOnly.Options.UseFont = True
        '
        'Bar3
        '
        Me.Bar3.BarAppearance.Normal.Font = New System.Drawing.Font(Global.A.ProtectedStrings.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar3.BarAppearance.Normal.Options.UseFont = True
        Me.Bar3.BarName = Global.A.ProtectedStrings.GetString(1893003)
        Me.Bar3.DockCol = 0
        Me.Bar3.DockRow = 0
        Me.Bar3.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar3.OptionsBar.AllowQuickCustomization = False
        Me.Bar3.OptionsBar.DisableClose = True
        Me.Bar3.OptionsBar.DisableCustomization = True
        Me.Bar3.OptionsBar.DrawDragBorder = False
        Me.Bar3.OptionsBar.MultiLine = True
        Me.Bar3.OptionsBar.RotateWhenVertical = False
        Me.Bar3.OptionsBar.UseWholeRow = True
        Me.Bar3.Text = Global.A.ProtectedStrings.GetString(1893003)
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font(Global.A.ProtectedStrings.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.BarAppearance.Normal.Options.UseFont = True
        Me.Bar1.BarName = Global.A.ProtectedStrings.GetString(1893003)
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
        Me.Bar1.Text = Global.A.ProtectedStrings.GetString(1893003)
        '
        'brMainMenu
        '
        Me.brMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar2})
        Me.brMainMenu.DockControls.Add(Me.BarDockControl11)
        Me.brMainMenu.DockControls.Add(Me.BarDockControl12)
        Me.brMainMenu.DockControls.Add(Me.BarDockControl13)
        Me.brMainMenu.DockControls.Add(Me.BarDockControl14)
        Me.brMainMenu.Form = Me
        Me.brMainMenu.HideBarsWhenMerging = False
        Me.brMainMenu.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarStaticItem1, Me.stbarstatus, Me.BarStaticItem2, Me.barStaticItemfrmInwardDate, Me.BarStaticItem3, Me.stbarMaker})
        Me.brMainMenu.MaxItemId = 8
        '
        'Bar2
        '
        Me.Bar2.BarAppearance.Normal.Font = New System.Drawing.Font(Global.A.ProtectedStrings.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar2.BarAppearance.Normal.Options.UseFont = True
        Me.Bar2.BarName = Global.A.ProtectedStrings.GetString(1893003)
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
        Me.Bar2.Text = Global.A.ProtectedStrings.GetString(1893003)
        '
        'BarDockControl11
        '
        Me.BarDockControl11.CausesValidation = False
        Me.BarDockControl11.Dock = System.Windows.Forms.DockStyle.Top
        Me.BarDockControl11.Location = New System.Drawing.Point(0, 0)
        Me.BarDockControl11.Manager = Me.brMainMenu
        Me.BarDockControl11.Margin = New System.Windows.Forms.Padding(2)
        Me.BarDockControl11.Size = New System.Drawing.Size(787, 29)
        '
        'BarDockControl12
        '
        Me.BarDockControl12.CausesValidation = False
        Me.BarDockControl12.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BarDockControl12.Location = New System.Drawing.Point(0, 289)
        Me.BarDockControl12.Manager = Me.brMainMenu
        Me.BarDockControl12.Margin = New System.Windows.Forms.Padding(2)
        Me.BarDockControl12.Size = New System.Drawing.Size(787, 0)
        '
        'BarDockControl13
        '
        Me.BarDockControl13.CausesValidation = False
        Me.BarDockControl13.Dock = System.Windows.Forms.DockStyle.Left
        Me.BarDockControl13.Location = New System.Drawing.Point(0, 29)
        Me.BarDockControl13.Manager = Me.brMainMenu
        Me.BarDockControl13.Margin = New System.Windows.Forms.Padding(2)
        Me.BarDockControl13.Size = New System.Drawing.Size(0, 260)
        '
        'BarDockControl14
        '
        Me.BarDockControl14.CausesValidation = False
        Me.BarDockControl14.Dock = System.Windows.Forms.DockStyle.Right
        Me.BarDockControl14.Location = New System.Drawing.Point(787, 29)
        Me.BarDockControl14.Manager = Me.brMainMenu
        Me.BarDockControl14.Margin = New System.Windows.Forms.Padding(2)
        Me.BarDockControl14.Size = New System.Drawing.Size(0, 260)
        '
        'BarStaticItem1
        '
        Me.BarStaticItem1.Caption = Global.A.ProtectedStrings.GetString(65495)
        Me.BarStaticItem1.Id = 0
        Me.BarStaticItem1.Name = Global.A.ProtectedStrings.GetString(1212435)
        '
        'stbarstatus
        '
        Me.stbarstatus.Id = 1
        Me.stbarstatus.Name = Global.A.ProtectedStrings.GetString(1915020)
        '
        'BarStaticItem2
        '
        Me.BarStaticItem2.Caption = Global.A.ProtectedStrings.GetString(1879495)
        Me.BarStaticItem2.Id = 2
        Me.BarStaticItem2.Name = Global.A.ProtectedStrings.GetString(1915043)
        '
        'barStaticItemfrmInwardDate
        '
        Me.barStaticItemfrmInwardDate.Id = 3
        Me.barStaticItemfrmInwardDate.Name = Global.A.ProtectedStrings.GetString(1915072)
        '
        'BarStaticItem3
        '
        Me.BarStaticItem3.Caption = Global.A.ProtectedStrings.GetString(65469)
        Me.BarStaticItem3.Id = 4
        Me.BarStaticItem3.Name = Global.A.ProtectedStrings.GetString(1915125)
        '
        'stbarMaker
        '
        Me.stbarMaker.Id = 5
        Me.stbarMaker.Name = Global.A.ProtectedStrings.GetString(1915154)
        '
        'lefirmname
        '
        Me.lefirmname.Location = New System.Drawing.Point(151, 12)
        Me.lefirmname.Name = Global.A.ProtectedStrings.GetString(1921147)
        Me.lefirmname.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lefirmname.Properties.NullText = Global.A.ProtectedStrings.GetString(65505)
        Me.lefirmname.Size = New System.Drawing.Size(624, 22)
        Me.lefirmname.StyleController = Me.LayoutControl1
        Me.lefirmname.TabIndex = 5
        '
        'LayoutControl1
        '
        Me.LayoutControl1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowOnly
        Me.LayoutControl1.Controls.Add(Me.leDpSchemeCode)
        Me.LayoutControl1.Controls.Add(Me.ctxtSchemeCode)
        Me.LayoutControl1.Controls.Add(Me.ctxtSchemeDesc)
        Me.LayoutControl1.Controls.Add(Me.ctxtAmc)
        Me.LayoutControl1.Controls.Add(Me.ctxtOptiondesc)
        Me.LayoutControl1.Controls.Add(Me.ctxtCurrencydesc)
        Me.LayoutControl1.Controls.Add(Me.ctxtDeliverydesc)
        Me.LayoutControl1.Controls.Add(Me.ctxtIntradaydesc)
        Me.LayoutControl1.Controls.Add(Me.leIntraday)
        Me.LayoutControl1.Controls.Add(Me.leDelivery)
        Me.LayoutControl1.Controls.Add(Me.leOption)
        Me.LayoutControl1.Controls.Add(Me.leCurrency)
        Me.LayoutControl1.Controls.Add(Me.leMFO)
        Me.LayoutControl1.Controls.Add(Me.ctxtMFOdesc)
        Me.LayoutControl1.Controls.Add(Me.lefirmname)
        Me.LayoutControl1.Controls.Add(Me.lefuture)
        Me.LayoutControl1.Controls.Add(Me.ctxtfuturedescription)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 29)
        Me.LayoutControl1.Name = Global.A.ProtectedStrings.GetString(1238601)
        Me.LayoutControl1.Root = Me.Root
        Me.LayoutControl1.Size = New System.Drawing.Size(787, 260)
        Me.LayoutControl1.StyleController = Me.StyleController1
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = Global.A.ProtectedStrings.GetString(1238601)
        '
        'leDpSchemeCode
        '
        Me.leDpSchemeCode.Location = New System.Drawing.Point(151, 64)
        Me.leDpSchemeCode.Name = Global.A.ProtectedStrings.GetString(1921168)
        Me.leDpSchemeCode.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leDpSchemeCode.Properties.NullText = Global.A.ProtectedStrings.GetString(65505)
        Me.leDpSchemeCode.Size = New System.Drawing.Size(168, 22)
        Me.leDpSchemeCode.StyleController = Me.LayoutControl1
        Me.leDpSchemeCode.TabIndex = 5
        '
        'ctxtSchemeCode
        '
        Me.ctxtSchemeCode.Location = New System.Drawing.Point(151, 38)
        Me.ctxtSchemeCode.Name = Global.A.ProtectedStrings.GetString(1921197)
        Me.ctxtSchemeCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtSchemeCode.Size = New System.Drawing.Size(168, 22)
        Me.ctxtSchemeCode.StyleController = Me.LayoutControl1
        Me.ctxtSchemeCode.TabIndex = 4
        '
        'ctxtSchemeDesc
        '
        Me.ctxtSchemeDesc.Location = New System.Drawing.Point(462, 38)
        Me.ctxtSchemeDesc.Name = Global.A.ProtectedStrings.GetString(1921226)
        Me.ctxtSchemeDesc.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtSchemeDesc.Size = New System.Drawing.Size(313, 22)
        Me.ctxtSchemeDesc.StyleController = Me.LayoutControl1
        Me.ctxtSchemeDesc.TabIndex = 4
        '
        'ctxtAmc
        '
        Me.ctxtAmc.Location = New System.Drawing.Point(462, 64)
        Me.ctxtAmc.Name = Global.A.ProtectedStrings.GetString(1921255)
        Me.ctxtAmc.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAmc.Size = New System.Drawing.Size(313, 22)
        Me.ctxtAmc.StyleController = Me.LayoutControl1
        Me.ctxtAmc.TabIndex = 4
        '
        'ctxtOptiondesc
        '
        Me.ctxtOptiondesc.Location = New System.Drawing.Point(462, 168)
        Me.ctxtOptiondesc.Name = Global.A.ProtectedStrings.GetString(1921270)
        Me.ctxtOptiondesc.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtOptiondesc.Size = New System.Drawing.Size(313, 22)
        Me.ctxtOptiondesc.StyleController = Me.LayoutControl1
        Me.ctxtOptiondesc.TabIndex = 4
        '
        'ctxtCurrencydesc
        '
        Me.ctxtCurrencydesc.Location = New System.Drawing.Point(462, 194)
        Me.ctxtCurrencydesc.Name = Global.A.ProtectedStrings.GetString(1921299)
        Me.ctxtCurrencydesc.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCurrencydesc.Size = New System.Drawing.Size(313, 22)
        Me.ctxtCurrencydesc.StyleController = Me.LayoutControl1
        Me.ctxtCurrencydesc.TabIndex = 4
        '
        'ctxtDeliverydesc
        '
        Me.ctxtDeliverydesc.Location = New System.Drawing.Point(462, 142)
        Me.ctxtDeliverydesc.Name = Global.A.ProtectedStrings.GetString(1921332)
        Me.ctxtDeliverydesc.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtDeliverydesc.Size = New System.Drawing.Size(313, 22)
        Me.ctxtDeliverydesc.StyleController = Me.LayoutControl1
        Me.ctxtDeliverydesc.TabIndex = 4
        '
        'ctxtIntradaydesc
        '
        Me.ctxtIntradaydesc.Location = New System.Drawing.Point(462, 90)
        Me.ctxtIntradaydesc.Name = Global.A.ProtectedStrings.GetString(1921365)
        Me.ctxtIntradaydesc.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtIntradaydesc.Size = New System.Drawing.Size(313, 22)
        Me.ctxtIntradaydesc.StyleController = Me.LayoutControl1
        Me.ctxtIntradaydesc.TabIndex = 4
        '
        'leIntraday
        '
        Me.leIntraday.Location = New System.Drawing.Point(151, 90)
        Me.leIntraday.Name = Global.A.ProtectedStrings.GetString(1921398)
        Me.leIntraday.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leIntraday.Properties.NullText = Global.A.ProtectedStrings.GetString(65505)
        Me.leIntraday.Size = New System.Drawing.Size(168, 22)
        Me.leIntraday.StyleController = Me.LayoutControl1
        Me.leIntraday.TabIndex = 5
        '
        'leDelivery
        '
        Me.leDelivery.Location = New System.Drawing.Point(151, 142)
        Me.leDelivery.Name = Global.A.ProtectedStrings.GetString(1921419)
        Me.leDelivery.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leDelivery.Properties.NullText = Global.A.ProtectedStrings.GetString(65505)
        Me.leDelivery.Size = New System.Drawing.Size(168, 22)
        Me.leDelivery.StyleController = Me.LayoutControl1
        Me.leDelivery.TabIndex = 5
        '
        'leOption
        '
        Me.leOption.Location = New System.Drawing.Point(151, 168)
        Me.leOption.Name = Global.A.ProtectedStrings.GetString(1812679)
        Me.leOption.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leOption.Properties.NullText = Global.A.ProtectedStrings.GetString(65505)
        Me.leOption.Size = New System.Drawing.Size(168, 22)
        Me.leOption.StyleController = Me.LayoutControl1
        Me.leOption.TabIndex = 5
        '
        'leCurrency
        '
        Me.leCurrency.Location = New System.Drawing.Point(151, 194)
        Me.leCurrency.Name = Global.A.ProtectedStrings.GetString(1921440)
        Me.leCurrency.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leCurrency.Properties.NullText = Global.A.ProtectedStrings.GetString(65505)
        Me.leCurrency.Size = New System.Drawing.Size(168, 22)
        Me.leCurrency.StyleController = Me.LayoutControl1
        Me.leCurrency.TabIndex = 5
        '
        'leMFO
        '
        Me.leMFO.Location = New System.Drawing.Point(151, 220)
        Me.leMFO.Name = Global.A.ProtectedStrings.GetString(1921461)
        Me.leMFO.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leMFO.Properties.NullText = Global.A.ProtectedStrings.GetString(65505)
        Me.leMFO.Size = New System.Drawing.Size(168, 22)
        Me.leMFO.StyleController = Me.LayoutControl1
        Me.leMFO.TabIndex = 5
        '
        'ctxtMFOdesc
        '
        Me.ctxtMFOdesc.Location = New System.Drawing.Point(462, 220)
        Me.ctxtMFOdesc.Name = Global.A.ProtectedStrings.GetString(1921472)
        Me.ctxtMFOdesc.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtMFOdesc.Size = New System.Drawing.Size(313, 22)
        Me.ctxtMFOdesc.StyleController = Me.LayoutControl1
        Me.ctxtMFOdesc.TabIndex = 4
        '
        'Root
        '
        Me.Root.AppearanceItemCaption.Font = New System.Drawing.Font(Global.A.ProtectedStrings.GetString(131162), 9.0!)
        Me.Root.AppearanceItemCaption.Options.UseFont = True
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.LayoutControlItem4, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlItem9, Me.LayoutControlItem10, Me.LayoutControlItem11, Me.LayoutControlItem12, Me.LayoutControlItem13, Me.LayoutControlItem8, Me.LayoutControlItem7, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem14, Me.LayoutControlItem15, Me.LayoutControlItem16, Me.LayoutControlItem17})
        Me.Root.Name = Global.A.ProtectedStrings.GetString(1239214)
        Me.Root.Size = New System.Drawing.Size(787, 260)
        Me.Root.TextVisible = False
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.ctxtSchemeCode
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 26)
        Me.LayoutControlItem1.Name = Global.A.ProtectedStrings.GetString(1239445)
        Me.LayoutControlItem1.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem1.Size = New System.Drawing.Size(311, 26)
        Me.LayoutControlItem1.Text = Global.A.ProtectedStrings.GetString(1811120)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(128, 16)
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.ctxtAmc
        Me.LayoutControlItem4.CustomizationFormText = Global.A.ProtectedStrings.GetString(1239445)
        Me.LayoutControlItem4.Location = New System.Drawing.Point(311, 52)
        Me.LayoutControlItem4.Name = Global.A.ProtectedStrings.GetString(1239809)
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(456, 26)
        Me.LayoutControlItem4.Text = Global.A.ProtectedStrings.GetString(1921495)
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(128, 16)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.leDpSchemeCode
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 52)
        Me.LayoutControlItem2.Name = Global.A.ProtectedStrings.GetString(1239408)
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(311, 26)
        Me.LayoutControlItem2.Text = Global.A.ProtectedStrings.GetString(1921502)
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(128, 16)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.ctxtSchemeDesc
        Me.LayoutControlItem3.CustomizationFormText = Global.A.ProtectedStrings.GetString(1239445)
        Me.LayoutControlItem3.Location = New System.Drawing.Point(311, 26)
        Me.LayoutControlItem3.Name = Global.A.ProtectedStrings.GetString(1239482)
        Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(456, 26)
        Me.LayoutControlItem3.Text = Global.A.ProtectedStrings.GetString(1438938)
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(128, 16)
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.Control = Me.leIntraday
        Me.LayoutControlItem9.CustomizationFormText = Global.A.ProtectedStrings.GetString(1239408)
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 78)
        Me.LayoutControlItem9.Name = Global.A.ProtectedStrings.GetString(1240358)
        Me.LayoutControlItem9.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem9.Size = New System.Drawing.Size(311, 26)
        Me.LayoutControlItem9.Text = Global.A.ProtectedStrings.GetString(1921531)
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(128, 16)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.leDelivery
        Me.LayoutControlItem10.CustomizationFormText = Global.A.ProtectedStrings.GetString(1239408)
        Me.LayoutControlItem10.Location = New System.Drawing.Point(0, 130)
        Me.LayoutControlItem10.Name = Global.A.ProtectedStrings.GetString(1240319)
        Me.LayoutControlItem10.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem10.Size = New System.Drawing.Size(311, 26)
        Me.LayoutControlItem10.Text = Global.A.ProtectedStrings.GetString(1564511)
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(128, 16)
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.leOption
        Me.LayoutControlItem11.CustomizationFormText = Global.A.ProtectedStrings.GetString(1239408)
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 156)
        Me.LayoutControlItem11.Name = Global.A.ProtectedStrings.GetString(1240395)
        Me.LayoutControlItem11.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem11.Size = New System.Drawing.Size(311, 26)
        Me.LayoutControlItem11.Text = Global.A.ProtectedStrings.GetString(1812666)
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(128, 16)
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.leCurrency
        Me.LayoutControlItem12.CustomizationFormText = Global.A.ProtectedStrings.GetString(1239408)
        Me.LayoutControlItem12.Location = New System.Drawing.Point(0, 182)
        Me.LayoutControlItem12.Name = Global.A.ProtectedStrings.GetString(1240735)
        Me.LayoutControlItem12.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem12.Size = New System.Drawing.Size(311, 26)
        Me.LayoutControlItem12.Text = Global.A.ProtectedStrings.GetString(1794454)
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(128, 16)
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.leMFO
        Me.LayoutControlItem13.CustomizationFormText = Global.A.ProtectedStrings.GetString(1239408)
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 208)
        Me.LayoutControlItem13.Name = Global.A.ProtectedStrings.GetString(1240929)
        Me.LayoutControlItem13.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem13.Size = New System.Drawing.Size(311, 32)
        Me.LayoutControlItem13.Text = Global.A.ProtectedStrings.GetString(1921548)
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(128, 16)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.ctxtIntradaydesc
        Me.LayoutControlItem8.CustomizationFormText = Global.A.ProtectedStrings.GetString(1239445)
        Me.LayoutControlItem8.Location = New System.Drawing.Point(311, 78)
        Me.LayoutControlItem8.Name = Global.A.ProtectedStrings.GetString(1240282)
        Me.LayoutControlItem8.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem8.Size = New System.Drawing.Size(456, 26)
        Me.LayoutControlItem8.Text = Global.A.ProtectedStrings.GetString(1921555)
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(128, 16)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.ctxtDeliverydesc
        Me.LayoutControlItem7.CustomizationFormText = Global.A.ProtectedStrings.GetString(1239445)
        Me.LayoutControlItem7.Location = New System.Drawing.Point(311, 130)
        Me.LayoutControlItem7.Name = Global.A.ProtectedStrings.GetString(1239747)
        Me.LayoutControlItem7.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem7.Size = New System.Drawing.Size(456, 26)
        Me.LayoutControlItem7.Text = Global.A.ProtectedStrings.GetString(1921596)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(128, 16)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.ctxtOptiondesc
        Me.LayoutControlItem5.CustomizationFormText = Global.A.ProtectedStrings.GetString(1239445)
        Me.LayoutControlItem5.Location = New System.Drawing.Point(311, 156)
        Me.LayoutControlItem5.Name = Global.A.ProtectedStrings.GetString(1239869)
        Me.LayoutControlItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(456, 26)
        Me.LayoutControlItem5.Text = Global.A.ProtectedStrings.GetString(1921637)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(128, 16)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.ctxtCurrencydesc
        Me.LayoutControlItem6.CustomizationFormText = Global.A.ProtectedStrings.GetString(1239445)
        Me.LayoutControlItem6.Location = New System.Drawing.Point(311, 182)
        Me.LayoutControlItem6.Name = Global.A.ProtectedStrings.GetString(1239681)
        Me.LayoutControlItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(456, 26)
        Me.LayoutControlItem6.Text = Global.A.ProtectedStrings.GetString(1921674)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(128, 16)
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.ctxtMFOdesc
        Me.LayoutControlItem14.CustomizationFormText = Global.A.ProtectedStrings.GetString(1239445)
        Me.LayoutControlItem14.Location = New System.Drawing.Point(311, 208)
        Me.LayoutControlItem14.Name = Global.A.ProtectedStrings.GetString(1242613)
        Me.LayoutControlItem14.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem14.Size = New System.Drawing.Size(456, 32)
        Me.LayoutControlItem14.Text = Global.A.ProtectedStrings.GetString(1921715)
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(128, 16)
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.lefirmname
        Me.LayoutControlItem15.CustomizationFormText = Global.A.ProtectedStrings.GetString(1239408)
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem15.Name = Global.A.ProtectedStrings.GetString(1242795)
        Me.LayoutControlItem15.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem15.Size = New System.Drawing.Size(767, 26)
        Me.LayoutControlItem15.Text = Global.A.ProtectedStrings.GetString(1547026)
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(128, 16)
        '
        'DNFillDisplay
        '
        Me.DNFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.DNFillDisplay.Appearance.Font = New System.Drawing.Font(Global.A.ProtectedStrings.GetString(131162), 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DNFillDisplay.Appearance.Options.UseBackColor = True
        Me.DNFillDisplay.Appearance.Options.UseFont = True
        Me.DNFillDisplay.Buttons.Append.Visible = False
        Me.DNFillDisplay.Buttons.CancelEdit.Visible = False
        Me.DNFillDisplay.Buttons.EndEdit.Visible = False
        Me.DNFillDisplay.Buttons.NextPage.Visible = False
        Me.DNFillDisplay.Buttons.PrevPage.Visible = False
        Me.DNFillDisplay.Buttons.Remove.Visible = False
        Me.DNFillDisplay.Location = New System.Drawing.Point(484, -1)
        Me.DNFillDisplay.Margin = New System.Windows.Forms.Padding(2)
        Me.DNFillDisplay.Name = Global.A.ProtectedStrings.GetString(1331322)
        Me.DNFillDisplay.Size = New System.Drawing.Size(180, 27)
        Me.DNFillDisplay.TabIndex = 289
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.[End]
        Me.DNFillDisplay.TextStringFormat = Global.A.ProtectedStrings.GetString(61118)
        Me.DNFillDisplay.Visible = False
        '
        'imgBrokSchemeMaster
        '
        Me.imgBrokSchemeMaster.ImageStream = CType(resources.GetObject(Global.A.ProtectedStrings.GetString(1921746)), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgBrokSchemeMaster.Images.SetKeyName(0, Global.A.ProtectedStrings.GetString(1893075))
        Me.imgBrokSchemeMaster.Images.SetKeyName(1, Global.A.ProtectedStrings.GetString(1893090))
        Me.imgBrokSchemeMaster.InsertGalleryImage(Global.A.ProtectedStrings.GetString(1330921), Global.A.ProtectedStrings.GetString(1921809), DevExpress.Images.ImageResourceCache.Default.GetImage(Global.A.ProtectedStrings.GetString(1921809)), 2)
        Me.imgBrokSchemeMaster.Images.SetKeyName(2, Global.A.ProtectedStrings.GetString(1330921))
        Me.imgBrokSchemeMaster.Images.SetKeyName(3, Global.A.ProtectedStrings.GetString(1812502))
        Me.imgBrokSchemeMaster.Images.SetKeyName(4, Global.A.ProtectedStrings.GetString(1893166))
        Me.imgBrokSchemeMaster.Images.SetKeyName(5, Global.A.ProtectedStrings.GetString(1812577))
        '
        'lefuture
        '
        Me.lefuture.Location = New System.Drawing.Point(151, 116)
        Me.lefuture.Name = Global.A.ProtectedStrings.GetString(1921866)
        Me.lefuture.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.lefuture.Properties.NullText = Global.A.ProtectedStrings.GetString(65505)
        Me.lefuture.Size = New System.Drawing.Size(168, 22)
        Me.lefuture.StyleController = Me.LayoutControl1
        Me.lefuture.TabIndex = 5
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.lefuture
        Me.LayoutControlItem16.CustomizationFormText = Global.A.ProtectedStrings.GetString(1239408)
        Me.LayoutControlItem16.Location = New System.Drawing.Point(0, 104)
        Me.LayoutControlItem16.Name = Global.A.ProtectedStrings.GetString(1242857)
        Me.LayoutControlItem16.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem16.Size = New System.Drawing.Size(311, 26)
        Me.LayoutControlItem16.Text = Global.A.ProtectedStrings.GetString(1921883)
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(128, 16)
        '
        'ctxtfuturedescription
        '
        Me.ctxtfuturedescription.Location = New System.Drawing.Point(462, 116)
        Me.ctxtfuturedescription.Name = Global.A.ProtectedStrings.GetString(1921896)
        Me.ctxtfuturedescription.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtfuturedescription.Size = New System.Drawing.Size(313, 22)
        Me.ctxtfuturedescription.StyleController = Me.LayoutControl1
        Me.ctxtfuturedescription.TabIndex = 4
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.ctxtfuturedescription
        Me.LayoutControlItem17.CustomizationFormText = Global.A.ProtectedStrings.GetString(1239445)
        Me.LayoutControlItem17.Location = New System.Drawing.Point(311, 104)
        Me.LayoutControlItem17.Name = Global.A.ProtectedStrings.GetString(1251102)
        Me.LayoutControlItem17.Padding = New DevExpress.XtraLayout.Utils.Padding(10, 2, 2, 2)
        Me.LayoutControlItem17.Size = New System.Drawing.Size(456, 26)
        Me.LayoutControlItem17.Text = Global.A.ProtectedStrings.GetString(1921939)
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(128, 16)
        '
        'frmAcEkycBrokerageScheme
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(787, 289)
        Me.Controls.Add(Me.DNFillDisplay)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.BarDockControl13)
        Me.Controls.Add(Me.BarDockControl14)
        Me.Controls.Add(Me.BarDockControl12)
        Me.Controls.Add(Me.BarDockControl11)
        Me.Icon = CType(resources.GetObject(Global.A.ProtectedStrings.GetString(1131262)), System.Drawing.Icon)
        Me.Name = Global.A.ProtectedStrings.GetString(1921976)
        Me.Text = Global.A.ProtectedStrings.GetString(1922025)
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lefirmname.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.leDpSchemeCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtSchemeCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtSchemeDesc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAmc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtOptiondesc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCurrencydesc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtDeliverydesc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtIntradaydesc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leIntraday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leDelivery.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leOption.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leCurrency.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leMFO.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtMFOdesc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgBrokSchemeMaster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lefuture.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtfuturedescription.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
