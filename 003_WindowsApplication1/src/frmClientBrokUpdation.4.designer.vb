Partial Class frmClientBrokUpdation
    Inherits DevExpress.XtraEditors.XtraForm

    '''<summary>
    '''Required method for Designer support - do not modify
    '''the contents of this method with the code editor.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmClientBrokUpdation))
        Me.tbpagecytevo = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.GroupControl5 = New DevExpress.XtraEditors.GroupControl()
        Me.btnTransmitInLD = New DevExpress.XtraEditors.SimpleButton()
        Me.BtnRefresh = New DevExpress.XtraEditors.SimpleButton()
        Me.leFirm = New DevExpress.XtraEditors.LookUpEdit()
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.Bar3 = New DevExpress.XtraBars.Bar()
        Me.BarStaticItem1 = New DevExpress.XtraBars.BarStaticItem()
        Me.stbarstatus = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem2 = New DevExpress.XtraBars.BarStaticItem()
        Me.barStaticItemfrmInwardDate = New DevExpress.XtraBars.BarStaticItem()
        Me.BarStaticItem3 = New DevExpress.XtraBars.BarStaticItem()
        Me.stbarMaker = New DevExpress.XtraBars.BarStaticItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.stcTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.stcLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.ctxtNsdlBoId = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtClientName = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtCdslBoId = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtclientcode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtLdCode = New DevExpress.XtraEditors.TextEdit()
        Me.leAcType = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl6 = New DevExpress.XtraEditors.PanelControl()
        Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl()
        Me.grconldturnoverbrokerage = New DevExpress.XtraGrid.GridControl()
        Me.grvwldturnoverbrokerage = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grcolturnoverexchg = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcolturnoverbooktype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcolturnoverchargecode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcolturnovervalidupto = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemDateEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.grcolturnoverproddesc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcolturnovergroupcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcolturnoverprodcd = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PanelControl5 = New DevExpress.XtraEditors.PanelControl()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.grconlddeliverybrokerage = New DevExpress.XtraGrid.GridControl()
        Me.grvwlddeliverybrokerage = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grcoldelivexchg = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcoldelivbooktype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcoldelivchargecode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcoldelivvalidupto = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.repodtdeliveryvalidupto = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.grcoldelivproddesc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcoldelivgroupcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcoldelivprodcd = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PanelControl4 = New DevExpress.XtraEditors.PanelControl()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.grconldextrabrokerage = New DevExpress.XtraGrid.GridControl()
        Me.grvwextrabrokerage = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grcolextraexchg = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcolextrabooktype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcolextrachargecode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcolextravalidupto = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemDateEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.grcolextraproddesc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcolextragroupcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcolextraprodcd = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.grconldjobbingbrokerage = New DevExpress.XtraGrid.GridControl()
        Me.grvwldjobbingbrokerage = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grcoljobbexchg = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcoljobbbooktype = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcoljobbbrokcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcoljobbvalidupto = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Repoldclosuredt = New DevExpress.XtraEditors.Repository.RepositoryItemDateEdit()
        Me.grcoljobbproddesc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcoljobbgroupcode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.grcoljobbprodcd = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn24 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn25 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn26 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn27 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn28 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.ImgBankMaster = New DevExpress.Utils.ImageCollection(Me.components)
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        CType(Me.tbpagecytevo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl5.SuspendLayout()
        CType(Me.leFirm.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stcTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stcLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtNsdlBoId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtClientName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCdslBoId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtclientcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtLdCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leAcType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl6.SuspendLayout()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl4.SuspendLayout()
        CType(Me.grconldturnoverbrokerage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwldturnoverbrokerage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit3.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl5.SuspendLayout()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.grconlddeliverybrokerage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwlddeliverybrokerage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repodtdeliveryvalidupto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.repodtdeliveryvalidupto.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl4.SuspendLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.grconldextrabrokerage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwextrabrokerage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemDateEdit2.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.grconldjobbingbrokerage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwldjobbingbrokerage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repoldclosuredt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Repoldclosuredt.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImgBankMaster, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tbpagecytevo
        '
        Me.tbpagecytevo.AppearanceItemCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.tbpagecytevo.AppearanceItemCaption.Options.UseFont = True
        Me.tbpagecytevo.AppearanceItemCaption.Options.UseTextOptions = True
        Me.tbpagecytevo.AppearanceItemCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tbpagecytevo.AppearanceTabPage.Header.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold)
        Me.tbpagecytevo.AppearanceTabPage.Header.Options.UseFont = True
        Me.tbpagecytevo.AppearanceTabPage.Header.Options.UseTextOptions = True
        Me.tbpagecytevo.AppearanceTabPage.Header.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tbpagecytevo.AppearanceTabPage.HeaderActive.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.tbpagecytevo.AppearanceTabPage.HeaderActive.Options.UseFont = True
        Me.tbpagecytevo.AppearanceTabPage.HeaderActive.Options.UseTextOptions = True
        Me.tbpagecytevo.AppearanceTabPage.HeaderActive.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tbpagecytevo.AppearanceTabPage.HeaderDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.tbpagecytevo.AppearanceTabPage.HeaderDisabled.Options.UseFont = True
        Me.tbpagecytevo.AppearanceTabPage.HeaderDisabled.Options.UseTextOptions = True
        Me.tbpagecytevo.AppearanceTabPage.HeaderDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tbpagecytevo.AppearanceTabPage.HeaderHotTracked.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.tbpagecytevo.AppearanceTabPage.HeaderHotTracked.Options.UseFont = True
        Me.tbpagecytevo.AppearanceTabPage.HeaderHotTracked.Options.UseTextOptions = True
        Me.tbpagecytevo.AppearanceTabPage.HeaderHotTracked.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tbpagecytevo.AppearanceTabPage.PageClient.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.tbpagecytevo.AppearanceTabPage.PageClient.Options.UseFont = True
        Me.tbpagecytevo.AppearanceTabPage.PageClient.Options.UseTextOptions = True
        Me.tbpagecytevo.AppearanceTabPage.PageClient.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tbpagecytevo.CustomizationFormText = "LD Brokerage"
        Me.tbpagecytevo.Location = New System.Drawing.Point(0, 0)
        Me.tbpagecytevo.Name = "tbpagecytevo"
        Me.tbpagecytevo.Size = New System.Drawing.Size(978, 477)
        Me.tbpagecytevo.Text = "Br&okerage"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.GroupControl5)
        Me.PanelControl1.Controls.Add(Me.PanelControl6)
        Me.PanelControl1.Controls.Add(Me.PanelControl5)
        Me.PanelControl1.Controls.Add(Me.PanelControl4)
        Me.PanelControl1.Controls.Add(Me.PanelControl3)
        Me.PanelControl1.Location = New System.Drawing.Point(1, 29)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1039, 644)
        Me.PanelControl1.TabIndex = 0
        '
        'GroupControl5
        '
        Me.GroupControl5.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl5.AppearanceCaption.Options.UseFont = True
        Me.GroupControl5.Controls.Add(Me.btnTransmitInLD)
        Me.GroupControl5.Controls.Add(Me.BtnRefresh)
        Me.GroupControl5.Controls.Add(Me.leFirm)
        Me.GroupControl5.Controls.Add(Me.LabelControl7)
        Me.GroupControl5.Controls.Add(Me.ctxtNsdlBoId)
        Me.GroupControl5.Controls.Add(Me.ctxtClientName)
        Me.GroupControl5.Controls.Add(Me.ctxtCdslBoId)
        Me.GroupControl5.Controls.Add(Me.ctxtclientcode)
        Me.GroupControl5.Controls.Add(Me.ctxtLdCode)
        Me.GroupControl5.Controls.Add(Me.leAcType)
        Me.GroupControl5.Controls.Add(Me.LabelControl6)
        Me.GroupControl5.Controls.Add(Me.LabelControl5)
        Me.GroupControl5.Controls.Add(Me.LabelControl4)
        Me.GroupControl5.Controls.Add(Me.LabelControl3)
        Me.GroupControl5.Controls.Add(Me.LabelControl2)
        Me.GroupControl5.Controls.Add(Me.LabelControl1)
        Me.GroupControl5.Location = New System.Drawing.Point(4, 3)
        Me.GroupControl5.Name = "GroupControl5"
        Me.GroupControl5.Size = New System.Drawing.Size(1035, 110)
        Me.GroupControl5.TabIndex = 5
        Me.GroupControl5.Text = "Client Details"
        '
        'btnTransmitInLD
        '
        Me.btnTransmitInLD.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTransmitInLD.Appearance.Options.UseFont = True
        Me.btnTransmitInLD.Location = New System.Drawing.Point(657, 76)
        Me.btnTransmitInLD.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btnTransmitInLD.Name = "btnTransmitInLD"
        Me.btnTransmitInLD.Size = New System.Drawing.Size(148, 24)
        Me.btnTransmitInLD.TabIndex = 321
        Me.btnTransmitInLD.Text = "Transmit In LD"
        '
        'BtnRefresh
        '
        Me.BtnRefresh.Image = My.Resources.Resources.LD_REFRESH
        Me.BtnRefresh.ImageLocation = DevExpress.XtraEditors.ImageLocation.MiddleCenter
        Me.BtnRefresh.ImeMode = System.Windows.Forms.ImeMode.Close
        Me.BtnRefresh.Location = New System.Drawing.Point(525, 76)
        Me.BtnRefresh.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.BtnRefresh.Name = "BtnRefresh"
        Me.BtnRefresh.Size = New System.Drawing.Size(26, 30)
        Me.BtnRefresh.TabIndex = 306
        '
        'leFirm
        '
        Me.leFirm.Location = New System.Drawing.Point(88, 78)
        Me.leFirm.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leFirm.MenuManager = Me.brMainMenu
        Me.leFirm.Name = "leFirm"
        Me.leFirm.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leFirm.Properties.Appearance.Options.UseFont = True
        Me.leFirm.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leFirm.Properties.NullText = ""
        Me.leFirm.Size = New System.Drawing.Size(414, 20)
        Me.leFirm.StyleController = Me.stcTextController
        Me.leFirm.TabIndex = 320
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
        Me.brMainMenu.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarStaticItem1, Me.stbarstatus, Me.BarStaticItem2, Me.barStaticItemfrmInwardDate, Me.BarStaticItem3, Me.stbarMaker})
        Me.brMainMenu.MaxItemId = 8
        Me.brMainMenu.StatusBar = Me.Bar3
        '
        'Bar2
        '
        Me.Bar2.BarAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar2.BarAppearance.Normal.Options.UseFont = True
        Me.Bar2.BarName = "Custom 3"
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
        Me.Bar2.Text = "Custom 3"
        '
        'Bar3
        '
        Me.Bar3.BarAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar3.BarAppearance.Normal.Options.UseFont = True
        Me.Bar3.BarName = "Custom 4"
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
        Me.Bar3.Text = "Custom 4"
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
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(1040, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 671)
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(1040, 24)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 642)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1040, 29)
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 642)
        '
        'stcTextController
        '
        Me.stcTextController.Appearance.BackColor = System.Drawing.Color.WhiteSmoke
        Me.stcTextController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.Appearance.Options.UseBackColor = True
        Me.stcTextController.Appearance.Options.UseFont = True
        Me.stcTextController.Appearance.Options.UseForeColor = True
        Me.stcTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stcTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stcTextController.AppearanceDisabled.Options.UseFont = True
        Me.stcTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stcTextController.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceDropDown.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.AppearanceDropDown.Options.UseBackColor = True
        Me.stcTextController.AppearanceDropDown.Options.UseFont = True
        Me.stcTextController.AppearanceDropDown.Options.UseForeColor = True
        Me.stcTextController.AppearanceDropDownHeader.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.AppearanceDropDownHeader.Options.UseBackColor = True
        Me.stcTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stcTextController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stcTextController.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.stcTextController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stcTextController.AppearanceFocused.Options.UseFont = True
        Me.stcTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stcTextController.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.stcTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.stcTextController.AppearanceReadOnly.Options.UseBackColor = True
        Me.stcTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stcTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Location = New System.Drawing.Point(12, 80)
        Me.LabelControl7.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(53, 14)
        Me.LabelControl7.StyleController = Me.stcLabelController
        Me.LabelControl7.TabIndex = 319
        Me.LabelControl7.Text = "Firm Name"
        '
        'stcLabelController
        '
        Me.stcLabelController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.Appearance.Options.UseFont = True
        Me.stcLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stcLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stcLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stcLabelController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceFocused.Options.UseFont = True
        Me.stcLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'ctxtNsdlBoId
        '
        Me.ctxtNsdlBoId.Location = New System.Drawing.Point(657, 51)
        Me.ctxtNsdlBoId.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtNsdlBoId.MenuManager = Me.brMainMenu
        Me.ctxtNsdlBoId.Name = "ctxtNsdlBoId"
        Me.ctxtNsdlBoId.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtNsdlBoId.Properties.Appearance.Options.UseFont = True
        Me.ctxtNsdlBoId.Size = New System.Drawing.Size(317, 20)
        Me.ctxtNsdlBoId.StyleController = Me.stcTextController
        Me.ctxtNsdlBoId.TabIndex = 318
        '
        'ctxtClientName
        '
        Me.ctxtClientName.Location = New System.Drawing.Point(657, 25)
        Me.ctxtClientName.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtClientName.MenuManager = Me.brMainMenu
        Me.ctxtClientName.Name = "ctxtClientName"
        Me.ctxtClientName.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtClientName.Properties.Appearance.Options.UseFont = True
        Me.ctxtClientName.Size = New System.Drawing.Size(317, 20)
        Me.ctxtClientName.StyleController = Me.stcTextController
        Me.ctxtClientName.TabIndex = 317
        '
        'ctxtCdslBoId
        '
        Me.ctxtCdslBoId.Location = New System.Drawing.Point(368, 51)
        Me.ctxtCdslBoId.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtCdslBoId.MenuManager = Me.brMainMenu
        Me.ctxtCdslBoId.Name = "ctxtCdslBoId"
        Me.ctxtCdslBoId.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtCdslBoId.Properties.Appearance.Options.UseFont = True
        Me.ctxtCdslBoId.Size = New System.Drawing.Size(183, 20)
        Me.ctxtCdslBoId.StyleController = Me.stcTextController
        Me.ctxtCdslBoId.TabIndex = 316
        '
        'ctxtclientcode
        '
        Me.ctxtclientcode.Location = New System.Drawing.Point(368, 28)
        Me.ctxtclientcode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtclientcode.MenuManager = Me.brMainMenu
        Me.ctxtclientcode.Name = "ctxtclientcode"
        Me.ctxtclientcode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtclientcode.Properties.Appearance.Options.UseFont = True
        Me.ctxtclientcode.Size = New System.Drawing.Size(183, 20)
        Me.ctxtclientcode.StyleController = Me.stcTextController
        Me.ctxtclientcode.TabIndex = 315
        '
        'ctxtLdCode
        '
        Me.ctxtLdCode.Location = New System.Drawing.Point(88, 53)
        Me.ctxtLdCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtLdCode.MenuManager = Me.brMainMenu
        Me.ctxtLdCode.Name = "ctxtLdCode"
        Me.ctxtLdCode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtLdCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtLdCode.Size = New System.Drawing.Size(181, 20)
        Me.ctxtLdCode.StyleController = Me.stcTextController
        Me.ctxtLdCode.TabIndex = 314
        '
        'leAcType
        '
        Me.leAcType.Location = New System.Drawing.Point(88, 29)
        Me.leAcType.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leAcType.MenuManager = Me.brMainMenu
        Me.leAcType.Name = "leAcType"
        Me.leAcType.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leAcType.Properties.Appearance.Options.UseFont = True
        Me.leAcType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leAcType.Properties.NullText = ""
        Me.leAcType.Size = New System.Drawing.Size(181, 20)
        Me.leAcType.StyleController = Me.stcTextController
        Me.leAcType.TabIndex = 313
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Location = New System.Drawing.Point(575, 54)
        Me.LabelControl6.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(46, 14)
        Me.LabelControl6.StyleController = Me.stcLabelController
        Me.LabelControl6.TabIndex = 312
        Me.LabelControl6.Text = "Nsdl BoId"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Location = New System.Drawing.Point(575, 31)
        Me.LabelControl5.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(61, 14)
        Me.LabelControl5.StyleController = Me.stcLabelController
        Me.LabelControl5.TabIndex = 311
        Me.LabelControl5.Text = "Client Name"
        '
        'LabelControl4
        '
        Me.LabelControl4.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl4.Location = New System.Drawing.Point(300, 54)
        Me.LabelControl4.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(46, 14)
        Me.LabelControl4.StyleController = Me.stcLabelController
        Me.LabelControl4.TabIndex = 310
        Me.LabelControl4.Text = "Cdsl BoId"
        '
        'LabelControl3
        '
        Me.LabelControl3.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl3.Location = New System.Drawing.Point(297, 32)
        Me.LabelControl3.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(58, 14)
        Me.LabelControl3.StyleController = Me.stcLabelController
        Me.LabelControl3.TabIndex = 309
        Me.LabelControl3.Text = "Client Code"
        '
        'LabelControl2
        '
        Me.LabelControl2.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl2.Location = New System.Drawing.Point(12, 56)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(42, 14)
        Me.LabelControl2.StyleController = Me.stcLabelController
        Me.LabelControl2.TabIndex = 308
        Me.LabelControl2.Text = "LD Code"
        '
        'LabelControl1
        '
        Me.LabelControl1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl1.Location = New System.Drawing.Point(12, 30)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(45, 14)
        Me.LabelControl1.StyleController = Me.stcLabelController
        Me.LabelControl1.TabIndex = 307
        Me.LabelControl1.Text = "A/c Type"
        '
        'PanelControl6
        '
        Me.PanelControl6.Controls.Add(Me.GroupControl4)
        Me.PanelControl6.Location = New System.Drawing.Point(522, 375)
        Me.PanelControl6.Name = "PanelControl6"
        Me.PanelControl6.Size = New System.Drawing.Size(517, 262)
        Me.PanelControl6.TabIndex = 4
        '
        'GroupControl4
        '
        Me.GroupControl4.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl4.AppearanceCaption.Options.UseFont = True
        Me.GroupControl4.Controls.Add(Me.grconldturnoverbrokerage)
        Me.GroupControl4.Location = New System.Drawing.Point(5, 5)
        Me.GroupControl4.Name = "GroupControl4"
        Me.GroupControl4.Size = New System.Drawing.Size(507, 251)
        Me.GroupControl4.TabIndex = 1
        Me.GroupControl4.Text = "Turnover Brokerage"
        '
        'grconldturnoverbrokerage
        '
        Me.grconldturnoverbrokerage.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grconldturnoverbrokerage.Location = New System.Drawing.Point(0, 21)
        Me.grconldturnoverbrokerage.MainView = Me.grvwldturnoverbrokerage
        Me.grconldturnoverbrokerage.Margin = New System.Windows.Forms.Padding(2)
        Me.grconldturnoverbrokerage.Name = "grconldturnoverbrokerage"
        Me.grconldturnoverbrokerage.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemDateEdit3})
        Me.grconldturnoverbrokerage.Size = New System.Drawing.Size(507, 230)
        Me.grconldturnoverbrokerage.TabIndex = 0
        Me.grconldturnoverbrokerage.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwldturnoverbrokerage})
        '
        'grvwldturnoverbrokerage
        '
        Me.grvwldturnoverbrokerage.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.grcolturnoverexchg, Me.grcolturnoverbooktype, Me.grcolturnoverchargecode, Me.grcolturnovervalidupto, Me.grcolturnoverproddesc, Me.grcolturnovergroupcode, Me.grcolturnoverprodcd})
        Me.grvwldturnoverbrokerage.GridControl = Me.grconldturnoverbrokerage
        Me.grvwldturnoverbrokerage.Name = "grvwldturnoverbrokerage"
        Me.grvwldturnoverbrokerage.OptionsBehavior.Editable = False
        Me.grvwldturnoverbrokerage.OptionsView.ShowGroupPanel = False
        '
        'grcolturnoverexchg
        '
        Me.grcolturnoverexchg.Caption = "Exchange"
        Me.grcolturnoverexchg.FieldName = "CEXCHCODE"
        Me.grcolturnoverexchg.Name = "grcolturnoverexchg"
        Me.grcolturnoverexchg.Visible = True
        Me.grcolturnoverexchg.VisibleIndex = 0
        Me.grcolturnoverexchg.Width = 50
        '
        'grcolturnoverbooktype
        '
        Me.grcolturnoverbooktype.Caption = "Book Type"
        Me.grcolturnoverbooktype.FieldName = "CBOOKTYPE"
        Me.grcolturnoverbooktype.Name = "grcolturnoverbooktype"
        Me.grcolturnoverbooktype.Visible = True
        Me.grcolturnoverbooktype.VisibleIndex = 1
        Me.grcolturnoverbooktype.Width = 92
        '
        'grcolturnoverchargecode
        '
        Me.grcolturnoverchargecode.Caption = "Brokerage Code"
        Me.grcolturnoverchargecode.FieldName = "CTURNOVERBROKCODE"
        Me.grcolturnoverchargecode.Name = "grcolturnoverchargecode"
        Me.grcolturnoverchargecode.Visible = True
        Me.grcolturnoverchargecode.VisibleIndex = 2
        Me.grcolturnoverchargecode.Width = 92
        '
        'grcolturnovervalidupto
        '
        Me.grcolturnovervalidupto.Caption = "Valid Upto"
        Me.grcolturnovervalidupto.ColumnEdit = Me.RepositoryItemDateEdit3
        Me.grcolturnovervalidupto.FieldName = "DVALIDUPTO"
        Me.grcolturnovervalidupto.Name = "grcolturnovervalidupto"
        Me.grcolturnovervalidupto.Visible = True
        Me.grcolturnovervalidupto.VisibleIndex = 3
        Me.grcolturnovervalidupto.Width = 92
        '
        'RepositoryItemDateEdit3
        '
        Me.RepositoryItemDateEdit3.AutoHeight = False
        Me.RepositoryItemDateEdit3.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemDateEdit3.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemDateEdit3.CalendarTimeProperties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F4)
        Me.RepositoryItemDateEdit3.CalendarTimeProperties.PopupBorderStyle = DevExpress.XtraEditors.Controls.PopupBorderStyles.[Default]
        Me.RepositoryItemDateEdit3.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.RepositoryItemDateEdit3.Name = "RepositoryItemDateEdit3"
        '
        'grcolturnoverproddesc
        '
        Me.grcolturnoverproddesc.Caption = "Product Description"
        Me.grcolturnoverproddesc.FieldName = "CPRODUCTDESCRIPTION"
        Me.grcolturnoverproddesc.Name = "grcolturnoverproddesc"
        Me.grcolturnoverproddesc.Visible = True
        Me.grcolturnoverproddesc.VisibleIndex = 4
        Me.grcolturnoverproddesc.Width = 97
        '
        'grcolturnovergroupcode
        '
        Me.grcolturnovergroupcode.Caption = "Group Code"
        Me.grcolturnovergroupcode.FieldName = "CGROUPCODE"
        Me.grcolturnovergroupcode.Name = "grcolturnovergroupcode"
        '
        'grcolturnoverprodcd
        '
        Me.grcolturnoverprodcd.Caption = "prdcd"
        Me.grcolturnoverprodcd.FieldName = "NPROUCTCODE"
        Me.grcolturnoverprodcd.Name = "grcolturnoverprodcd"
        '
        'PanelControl5
        '
        Me.PanelControl5.Controls.Add(Me.GroupControl3)
        Me.PanelControl5.Location = New System.Drawing.Point(5, 375)
        Me.PanelControl5.Name = "PanelControl5"
        Me.PanelControl5.Size = New System.Drawing.Size(517, 262)
        Me.PanelControl5.TabIndex = 3
        '
        'GroupControl3
        '
        Me.GroupControl3.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl3.AppearanceCaption.Options.UseFont = True
        Me.GroupControl3.Controls.Add(Me.grconlddeliverybrokerage)
        Me.GroupControl3.Location = New System.Drawing.Point(5, 5)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(507, 251)
        Me.GroupControl3.TabIndex = 1
        Me.GroupControl3.Text = "Delivery Brokerage"
        '
        'grconlddeliverybrokerage
        '
        Me.grconlddeliverybrokerage.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grconlddeliverybrokerage.Location = New System.Drawing.Point(0, 18)
        Me.grconlddeliverybrokerage.MainView = Me.grvwlddeliverybrokerage
        Me.grconlddeliverybrokerage.Margin = New System.Windows.Forms.Padding(2)
        Me.grconlddeliverybrokerage.Name = "grconlddeliverybrokerage"
        Me.grconlddeliverybrokerage.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.repodtdeliveryvalidupto})
        Me.grconlddeliverybrokerage.Size = New System.Drawing.Size(507, 233)
        Me.grconlddeliverybrokerage.TabIndex = 0
        Me.grconlddeliverybrokerage.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwlddeliverybrokerage})
        '
        'grvwlddeliverybrokerage
        '
        Me.grvwlddeliverybrokerage.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.grcoldelivexchg, Me.grcoldelivbooktype, Me.grcoldelivchargecode, Me.grcoldelivvalidupto, Me.grcoldelivproddesc, Me.grcoldelivgroupcode, Me.grcoldelivprodcd})
        Me.grvwlddeliverybrokerage.GridControl = Me.grconlddeliverybrokerage
        Me.grvwlddeliverybrokerage.Name = "grvwlddeliverybrokerage"
        Me.grvwlddeliverybrokerage.OptionsBehavior.Editable = False
        Me.grvwlddeliverybrokerage.OptionsView.ShowGroupPanel = False
        '
        'grcoldelivexchg
        '
        Me.grcoldelivexchg.Caption = "Exchange"
        Me.grcoldelivexchg.FieldName = "CEXCHCODE"
        Me.grcoldelivexchg.Name = "grcoldelivexchg"
        Me.grcoldelivexchg.Visible = True
        Me.grcoldelivexchg.VisibleIndex = 0
        Me.grcoldelivexchg.Width = 50
        '
        'grcoldelivbooktype
        '
        Me.grcoldelivbooktype.Caption = "Book Type"
        Me.grcoldelivbooktype.FieldName = "CBOOKTYPE"
        Me.grcoldelivbooktype.Name = "grcoldelivbooktype"
        Me.grcoldelivbooktype.Visible = True
        Me.grcoldelivbooktype.VisibleIndex = 1
        Me.grcoldelivbooktype.Width = 112
        '
        'grcoldelivchargecode
        '
        Me.grcoldelivchargecode.Caption = "Brokerage Code"
        Me.grcoldelivchargecode.FieldName = "CDELIVERYBROKCODE"
        Me.grcoldelivchargecode.Name = "grcoldelivchargecode"
        Me.grcoldelivchargecode.Visible = True
        Me.grcoldelivchargecode.VisibleIndex = 2
        Me.grcoldelivchargecode.Width = 112
        '
        'grcoldelivvalidupto
        '
        Me.grcoldelivvalidupto.Caption = "Valid Upto"
        Me.grcoldelivvalidupto.ColumnEdit = Me.repodtdeliveryvalidupto
        Me.grcoldelivvalidupto.FieldName = "DVALIDUPTO"
        Me.grcoldelivvalidupto.Name = "grcoldelivvalidupto"
        Me.grcoldelivvalidupto.Visible = True
        Me.grcoldelivvalidupto.VisibleIndex = 3
        Me.grcoldelivvalidupto.Width = 112
        '
        'repodtdeliveryvalidupto
        '
        Me.repodtdeliveryvalidupto.AutoHeight = False
        Me.repodtdeliveryvalidupto.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.repodtdeliveryvalidupto.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo), New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.repodtdeliveryvalidupto.CalendarTimeProperties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F4)
        Me.repodtdeliveryvalidupto.CalendarTimeProperties.PopupBorderStyle = DevExpress.XtraEditors.Controls.PopupBorderStyles.[Default]
        Me.repodtdeliveryvalidupto.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.repodtdeliveryvalidupto.Name = "repodtdeliveryvalidupto"
        '
        'grcoldelivproddesc
        '
        Me.grcoldelivproddesc.Caption = "Product Description"
        Me.grcoldelivproddesc.FieldName = "CPRODUCTDESCRIPTION"
        Me.grcoldelivproddesc.Name = "grcoldelivproddesc"
        Me.grcoldelivproddesc.Visible = True
        Me.grcoldelivproddesc.VisibleIndex = 4
        Me.grcoldelivproddesc.Width = 114
        '
        'grcoldelivgroupcode
        '
        Me.grcoldelivgroupcode.Caption = "Group Code"
        Me.grcoldelivgroupcode.FieldName = "CGROUPCODE"
        Me.grcoldelivgroupcode.Name = "grcoldelivgroupcode"
        '
        'grcoldelivprodcd
        '
        Me.grcoldelivprodcd.Caption = "prdcd"
        Me.grcoldelivprodcd.FieldName = "NPROUCTCODE"
        Me.grcoldelivprodcd.Name = "grcoldelivprodcd"
        '
        'PanelControl4
        '
        Me.PanelControl4.Controls.Add(Me.GroupControl2)
        Me.PanelControl4.Location = New System.Drawing.Point(522, 113)
        Me.PanelControl4.Name = "PanelControl4"
        Me.PanelControl4.Size = New System.Drawing.Size(517, 262)
        Me.PanelControl4.TabIndex = 2
        '
        'GroupControl2
        '
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.GroupControl2.Controls.Add(Me.grconldextrabrokerage)
        Me.GroupControl2.Location = New System.Drawing.Point(5, 4)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(507, 251)
        Me.GroupControl2.TabIndex = 1
        Me.GroupControl2.Text = "Extra Brokerage"
        '
        'grconldextrabrokerage
        '
        Me.grconldextrabrokerage.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grconldextrabrokerage.Location = New System.Drawing.Point(0, 22)
        Me.grconldextrabrokerage.MainView = Me.grvwextrabrokerage
        Me.grconldextrabrokerage.Name = "grconldextrabrokerage"
        Me.grconldextrabrokerage.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemDateEdit2})
        Me.grconldextrabrokerage.Size = New System.Drawing.Size(507, 229)
        Me.grconldextrabrokerage.TabIndex = 0
        Me.grconldextrabrokerage.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwextrabrokerage})
        '
        'grvwextrabrokerage
        '
        Me.grvwextrabrokerage.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.grcolextraexchg, Me.grcolextrabooktype, Me.grcolextrachargecode, Me.grcolextravalidupto, Me.grcolextraproddesc, Me.grcolextragroupcode, Me.grcolextraprodcd})
        Me.grvwextrabrokerage.GridControl = Me.grconldextrabrokerage
        Me.grvwextrabrokerage.Name = "grvwextrabrokerage"
        Me.grvwextrabrokerage.OptionsBehavior.Editable = False
        Me.grvwextrabrokerage.OptionsView.ShowGroupPanel = False
        '
        'grcolextraexchg
        '
        Me.grcolextraexchg.Caption = "Exchange"
        Me.grcolextraexchg.FieldName = "CEXCHCODE"
        Me.grcolextraexchg.Name = "grcolextraexchg"
        Me.grcolextraexchg.Visible = True
        Me.grcolextraexchg.VisibleIndex = 0
        Me.grcolextraexchg.Width = 50
        '
        'grcolextrabooktype
        '
        Me.grcolextrabooktype.Caption = "Book Type"
        Me.grcolextrabooktype.FieldName = "CBOOKTYPE"
        Me.grcolextrabooktype.Name = "grcolextrabooktype"
        Me.grcolextrabooktype.Visible = True
        Me.grcolextrabooktype.VisibleIndex = 1
        Me.grcolextrabooktype.Width = 92
        '
        'grcolextrachargecode
        '
        Me.grcolextrachargecode.Caption = "Charge Code"
        Me.grcolextrachargecode.FieldName = "CEXTRACHARGESCODE"
        Me.grcolextrachargecode.Name = "grcolextrachargecode"
        Me.grcolextrachargecode.Visible = True
        Me.grcolextrachargecode.VisibleIndex = 2
        Me.grcolextrachargecode.Width = 92
        '
        'grcolextravalidupto
        '
        Me.grcolextravalidupto.Caption = "Valid Upto"
        Me.grcolextravalidupto.ColumnEdit = Me.RepositoryItemDateEdit2
        Me.grcolextravalidupto.FieldName = "DVALIDUPTO"
        Me.grcolextravalidupto.Name = "grcolextravalidupto"
        Me.grcolextravalidupto.Visible = True
        Me.grcolextravalidupto.VisibleIndex = 3
        Me.grcolextravalidupto.Width = 92
        '
        'RepositoryItemDateEdit2
        '
        Me.RepositoryItemDateEdit2.AutoHeight = False
        Me.RepositoryItemDateEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemDateEdit2.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.RepositoryItemDateEdit2.CalendarTimeProperties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F4)
        Me.RepositoryItemDateEdit2.CalendarTimeProperties.PopupBorderStyle = DevExpress.XtraEditors.Controls.PopupBorderStyles.[Default]
        Me.RepositoryItemDateEdit2.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.RepositoryItemDateEdit2.Name = "RepositoryItemDateEdit2"
        '
        'grcolextraproddesc
        '
        Me.grcolextraproddesc.Caption = "Product Description"
        Me.grcolextraproddesc.FieldName = "CPRODUCTDESCRIPTION"
        Me.grcolextraproddesc.Name = "grcolextraproddesc"
        Me.grcolextraproddesc.Visible = True
        Me.grcolextraproddesc.VisibleIndex = 4
        Me.grcolextraproddesc.Width = 97
        '
        'grcolextragroupcode
        '
        Me.grcolextragroupcode.Caption = "Group Code"
        Me.grcolextragroupcode.FieldName = "CGROUPCODE"
        Me.grcolextragroupcode.Name = "grcolextragroupcode"
        '
        'grcolextraprodcd
        '
        Me.grcolextraprodcd.Caption = "prdcd"
        Me.grcolextraprodcd.FieldName = "NPROUCTCODE"
        Me.grcolextraprodcd.Name = "grcolextraprodcd"
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.GroupControl1)
        Me.PanelControl3.Location = New System.Drawing.Point(5, 113)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(517, 262)
        Me.PanelControl3.TabIndex = 1
        '
        'GroupControl1
        '
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.grconldjobbingbrokerage)
        Me.GroupControl1.Location = New System.Drawing.Point(4, 5)
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(507, 251)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Jobbing Brokerage"
        '
        'grconldjobbingbrokerage
        '
        Me.grconldjobbingbrokerage.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grconldjobbingbrokerage.Location = New System.Drawing.Point(1, 21)
        Me.grconldjobbingbrokerage.MainView = Me.grvwldjobbingbrokerage
        Me.grconldjobbingbrokerage.Margin = New System.Windows.Forms.Padding(2)
        Me.grconldjobbingbrokerage.Name = "grconldjobbingbrokerage"
        Me.grconldjobbingbrokerage.Size = New System.Drawing.Size(507, 229)
        Me.grconldjobbingbrokerage.TabIndex = 280
        Me.grconldjobbingbrokerage.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwldjobbingbrokerage})
        '
        'grvwldjobbingbrokerage
        '
        Me.grvwldjobbingbrokerage.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.grcoljobbexchg, Me.grcoljobbbooktype, Me.grcoljobbbrokcode, Me.grcoljobbvalidupto, Me.grcoljobbproddesc, Me.grcoljobbgroupcode, Me.grcoljobbprodcd})
        Me.grvwldjobbingbrokerage.GridControl = Me.grconldjobbingbrokerage
        Me.grvwldjobbingbrokerage.Name = "grvwldjobbingbrokerage"
        Me.grvwldjobbingbrokerage.OptionsBehavior.Editable = False
        Me.grvwldjobbingbrokerage.OptionsView.ShowGroupPanel = False
        '
        'grcoljobbexchg
        '
        Me.grcoljobbexchg.Caption = "Exchange"
        Me.grcoljobbexchg.FieldName = "CEXCHCODE"
        Me.grcoljobbexchg.Name = "grcoljobbexchg"
        Me.grcoljobbexchg.Visible = True
        Me.grcoljobbexchg.VisibleIndex = 0
        Me.grcoljobbexchg.Width = 50
        '
        'grcoljobbbooktype
        '
        Me.grcoljobbbooktype.Caption = "Book Type"
        Me.grcoljobbbooktype.FieldName = "CBOOKTYPE"
        Me.grcoljobbbooktype.Name = "grcoljobbbooktype"
        Me.grcoljobbbooktype.Visible = True
        Me.grcoljobbbooktype.VisibleIndex = 1
        Me.grcoljobbbooktype.Width = 111
        '
        'grcoljobbbrokcode
        '
        Me.grcoljobbbrokcode.Caption = "Brokerage Code"
        Me.grcoljobbbrokcode.FieldName = "CJOBBINGBROKCODE"
        Me.grcoljobbbrokcode.Name = "grcoljobbbrokcode"
        Me.grcoljobbbrokcode.Visible = True
        Me.grcoljobbbrokcode.VisibleIndex = 2
        Me.grcoljobbbrokcode.Width = 111
        '
        'grcoljobbvalidupto
        '
        Me.grcoljobbvalidupto.Caption = "Valid Upto"
        Me.grcoljobbvalidupto.ColumnEdit = Me.Repoldclosuredt
        Me.grcoljobbvalidupto.FieldName = "DVALIDUPTO"
        Me.grcoljobbvalidupto.Name = "grcoljobbvalidupto"
        Me.grcoljobbvalidupto.Visible = True
        Me.grcoljobbvalidupto.VisibleIndex = 3
        Me.grcoljobbvalidupto.Width = 111
        '
        'Repoldclosuredt
        '
        Me.Repoldclosuredt.AutoHeight = False
        Me.Repoldclosuredt.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.Repoldclosuredt.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.Repoldclosuredt.CalendarTimeProperties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F4)
        Me.Repoldclosuredt.CalendarTimeProperties.PopupBorderStyle = DevExpress.XtraEditors.Controls.PopupBorderStyles.[Default]
        Me.Repoldclosuredt.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.DateTimeAdvancingCaret
        Me.Repoldclosuredt.Name = "Repoldclosuredt"
        '
        'grcoljobbproddesc
        '
        Me.grcoljobbproddesc.Caption = "Product Description"
        Me.grcoljobbproddesc.FieldName = "CPRODUCTDESCRIPTION"
        Me.grcoljobbproddesc.Name = "grcoljobbproddesc"
        Me.grcoljobbproddesc.Visible = True
        Me.grcoljobbproddesc.VisibleIndex = 4
        Me.grcoljobbproddesc.Width = 117
        '
        'grcoljobbgroupcode
        '
        Me.grcoljobbgroupcode.Caption = "Group Code"
        Me.grcoljobbgroupcode.FieldName = "CGROUPCODE"
        Me.grcoljobbgroupcode.Name = "grcoljobbgroupcode"
        '
        'grcoljobbprodcd
        '
        Me.grcoljobbprodcd.Caption = "ProdCd"
        Me.grcoljobbprodcd.FieldName = "NPROUCTCODE"
        Me.grcoljobbprodcd.Name = "grcoljobbprodcd"
        '
        'GridColumn22
        '
        Me.GridColumn22.Caption = "GridColumn22"
        Me.GridColumn22.Name = "GridColumn22"
        Me.GridColumn22.Visible = True
        Me.GridColumn22.VisibleIndex = 0
        '
        'GridColumn23
        '
        Me.GridColumn23.Caption = "GridColumn23"
        Me.GridColumn23.Name = "GridColumn23"
        Me.GridColumn23.Visible = True
        Me.GridColumn23.VisibleIndex = 1
        '
        'GridColumn24
        '
        Me.GridColumn24.Caption = "GridColumn24"
        Me.GridColumn24.Name = "GridColumn24"
        Me.GridColumn24.Visible = True
        Me.GridColumn24.VisibleIndex = 2
        '
        'GridColumn25
        '
        Me.GridColumn25.Caption = "GridColumn25"
        Me.GridColumn25.Name = "GridColumn25"
        Me.GridColumn25.Visible = True
        Me.GridColumn25.VisibleIndex = 3
        '
        'GridColumn26
        '
        Me.GridColumn26.Caption = "GridColumn26"
        Me.GridColumn26.Name = "GridColumn26"
        Me.GridColumn26.Visible = True
        Me.GridColumn26.VisibleIndex = 4
        '
        'GridColumn27
        '
        Me.GridColumn27.Caption = "GridColumn27"
        Me.GridColumn27.Name = "GridColumn27"
        Me.GridColumn27.Visible = True
        Me.GridColumn27.VisibleIndex = 5
        '
        'GridColumn28
        '
        Me.GridColumn28.Caption = "GridColumn28"
        Me.GridColumn28.Name = "GridColumn28"
        Me.GridColumn28.Visible = True
        Me.GridColumn28.VisibleIndex = 6
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.BarAppearance.Normal.Options.UseFont = True
        Me.Bar1.BarName = "Custom 3"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.HideWhenMerging = DevExpress.Utils.DefaultBoolean.[False]
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.MultiLine = True
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Custom 3"
        '
        'ImgBankMaster
        '
        Me.ImgBankMaster.ImageStream = CType(resources.GetObject("ImgBankMaster.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImgBankMaster.Images.SetKeyName(0, "LD_EDIT.png")
        Me.ImgBankMaster.Images.SetKeyName(1, "LD_SAVE.png")
        Me.ImgBankMaster.Images.SetKeyName(2, "LD_REFRESH.png")
        Me.ImgBankMaster.Images.SetKeyName(3, "LD_Browse.png")
        Me.ImgBankMaster.InsertImage(My.Resources.Resources.LD_SEARCH, "LD_SEARCH", GetType(My.Resources.Resources), 4)
        Me.ImgBankMaster.Images.SetKeyName(4, "LD_SEARCH")
        Me.ImgBankMaster.Images.SetKeyName(5, "LD_EXIT.png")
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
        Me.DNFillDisplay.Location = New System.Drawing.Point(851, 1)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(181, 25)
        Me.DNFillDisplay.TabIndex = 265
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.[End]
        Me.DNFillDisplay.TextStringFormat = "{0}/{1}"
        '
        'frmClientBrokUpdation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1040, 695)
        Me.Controls.Add(Me.DNFillDisplay)
        Me.Controls.Add(Me.PanelControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmClientBrokUpdation"
        Me.Text = "Client Brokerage Updation"
        CType(Me.tbpagecytevo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.GroupControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl5.ResumeLayout(False)
        Me.GroupControl5.PerformLayout()
        CType(Me.leFirm.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stcTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stcLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtNsdlBoId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtClientName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCdslBoId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtclientcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtLdCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leAcType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl6.ResumeLayout(False)
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl4.ResumeLayout(False)
        CType(Me.grconldturnoverbrokerage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwldturnoverbrokerage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit3.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl5.ResumeLayout(False)
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        CType(Me.grconlddeliverybrokerage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwlddeliverybrokerage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repodtdeliveryvalidupto.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.repodtdeliveryvalidupto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl4.ResumeLayout(False)
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        CType(Me.grconldextrabrokerage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwextrabrokerage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit2.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemDateEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        CType(Me.grconldjobbingbrokerage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwldjobbingbrokerage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repoldclosuredt.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Repoldclosuredt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImgBankMaster, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupControl5 As DevExpress.XtraEditors.GroupControl
    Friend WithEvents btnTransmitInLD As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents BtnRefresh As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents leFirm As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents BarStaticItem2 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents barStaticItemfrmInwardDate As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents BarStaticItem3 As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents stbarMaker As DevExpress.XtraBars.BarStaticItem
    Friend WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Friend WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl
    Friend WithEvents stcTextController As DevExpress.XtraEditors.StyleController
    Friend WithEvents LabelControl7 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents stcLabelController As DevExpress.XtraEditors.StyleController
    Friend WithEvents ctxtNsdlBoId As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtClientName As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtCdslBoId As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtclientcode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents ctxtLdCode As DevExpress.XtraEditors.TextEdit
    Friend WithEvents leAcType As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents LabelControl6 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl5 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl4 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents LabelControl1 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents grconldjobbingbrokerage As DevExpress.XtraGrid.GridControl
    Friend WithEvents grvwldjobbingbrokerage As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents grcoljobbexchg As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcoljobbbooktype As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcoljobbbrokcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcoljobbvalidupto As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcoljobbproddesc As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcoljobbgroupcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents grcoljobbprodcd As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Bar1 As DevExpress.XtraBars.Bar
    Friend WithEvents ImgBankMaster As DevExpress.Utils.ImageCollection
    Friend WithEvents DNFillDisplay As DevExpress.XtraEditors.DataNavigator
    Private components As System.ComponentModel.IContainer
End Class
