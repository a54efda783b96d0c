Partial Class frmSetupAccounts
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSetupAccounts))
        Me.stcTextcontroller = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stcLabelcontroller = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.BrMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.brToolBar = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.TabMain = New DevExpress.XtraTab.XtraTabControl()
        Me.tbpagBasicDetails = New DevExpress.XtraTab.XtraTabPage()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.leCountry = New DevExpress.XtraEditors.LookUpEdit()
        Me.leGSTType = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl24 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtgstnumber = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl17 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtTelNo3 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtTelNo2 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtPAN = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtOracleCode = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtReferredby = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl27 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtEmailID = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl41 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtPager = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtFax = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl29 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtMobileNo = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl23 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtTelNo1 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl22 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtISDSTD = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl14 = New DevExpress.XtraEditors.LabelControl()
        Me.leState = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtPinCode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtCity = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl9 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl10 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtAddress3 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAddress2 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAddress1 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl6 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtAcPrefix = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl5 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControl1 = New DevExpress.XtraEditors.GroupControl()
        Me.ctxtFirmnumber = New DevExpress.XtraEditors.TextEdit()
        Me.ccboFirmnumber = New DevExpress.XtraEditors.CheckedComboBoxEdit()
        Me.lblFirmnumber = New DevExpress.XtraEditors.LabelControl()
        Me.PanelControl3 = New DevExpress.XtraEditors.PanelControl()
        Me.GroupControl4 = New DevExpress.XtraEditors.GroupControl()
        Me.grConFirmDetail = New DevExpress.XtraGrid.GridControl()
        Me.grvwFirmDetail = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.chkRestrict = New DevExpress.XtraEditors.CheckEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.leAccountType = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtAcCode = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtcChequeName = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtAcName = New DevExpress.XtraEditors.TextEdit()
        Me.lblLdUserName = New DevExpress.XtraEditors.LabelControl()
        Me.tbpagBankDetails = New DevExpress.XtraTab.XtraTabPage()
        Me.PanelControl2 = New DevExpress.XtraEditors.PanelControl()
        Me.GroupControl3 = New DevExpress.XtraEditors.GroupControl()
        Me.grConldbankdetails = New DevExpress.XtraGrid.GridControl()
        Me.grVwldbankdetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grpLDDetails = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl26 = New DevExpress.XtraEditors.LabelControl()
        Me.leSourceBank = New DevExpress.XtraEditors.LookUpEdit()
        Me.leldBankCMS = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl15 = New DevExpress.XtraEditors.LabelControl()
        Me.leldbankpoaflag = New DevExpress.XtraEditors.LookUpEdit()
        Me.leldbankactype = New DevExpress.XtraEditors.LookUpEdit()
        Me.ctxtldbrcode = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl16 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl18 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtldbankmicr = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtldbankacno = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl20 = New DevExpress.XtraEditors.LabelControl()
        Me.leldBankName = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl21 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl25 = New DevExpress.XtraEditors.LabelControl()
        Me.GroupControl13 = New DevExpress.XtraEditors.GroupControl()
        Me.GroupControl22 = New DevExpress.XtraEditors.GroupControl()
        Me.DnFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        Me.Imagecollection = New DevExpress.Utils.ImageCollection(Me.components)
        CType(Me.stcTextcontroller, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stcLabelcontroller, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BrMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TabMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabMain.SuspendLayout()
        Me.tbpagBasicDetails.SuspendLayout()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.leCountry.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leGSTType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtgstnumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtTelNo3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtTelNo2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPAN.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtOracleCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtReferredby.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtEmailID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPager.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtFax.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtMobileNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtTelNo1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtISDSTD.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leState.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPinCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAddress3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAddress2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAddress1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAcPrefix.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl1.SuspendLayout()
        CType(Me.ctxtFirmnumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ccboFirmnumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl3.SuspendLayout()
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl4.SuspendLayout()
        CType(Me.grConFirmDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvwFirmDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkRestrict.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leAccountType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAcCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtcChequeName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAcName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbpagBankDetails.SuspendLayout()
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl2.SuspendLayout()
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl3.SuspendLayout()
        CType(Me.grConldbankdetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwldbankdetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpLDDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLDDetails.SuspendLayout()
        CType(Me.leSourceBank.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leldBankCMS.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leldbankpoaflag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leldbankactype.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtldbrcode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtldbankmicr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtldbankacno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leldBankName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GroupControl13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl13.SuspendLayout()
        CType(Me.GroupControl22, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl22.SuspendLayout()
        CType(Me.Imagecollection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'stcTextcontroller
        '
        Me.stcTextcontroller.Appearance.BackColor = System.Drawing.Color.White
        Me.stcTextcontroller.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextcontroller.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stcTextcontroller.Appearance.Options.UseBackColor = True
        Me.stcTextcontroller.Appearance.Options.UseFont = True
        Me.stcTextcontroller.Appearance.Options.UseForeColor = True
        Me.stcTextcontroller.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stcTextcontroller.AppearanceDisabled.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextcontroller.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stcTextcontroller.AppearanceDisabled.Options.UseBackColor = True
        Me.stcTextcontroller.AppearanceDisabled.Options.UseFont = True
        Me.stcTextcontroller.AppearanceDisabled.Options.UseForeColor = True
        Me.stcTextcontroller.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.stcTextcontroller.AppearanceDropDown.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextcontroller.AppearanceDropDown.Options.UseBackColor = True
        Me.stcTextcontroller.AppearanceDropDown.Options.UseFont = True
        Me.stcTextcontroller.AppearanceDropDownHeader.BackColor = System.Drawing.Color.White
        Me.stcTextcontroller.AppearanceDropDownHeader.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextcontroller.AppearanceDropDownHeader.Options.UseBackColor = True
        Me.stcTextcontroller.AppearanceDropDownHeader.Options.UseFont = True
        Me.stcTextcontroller.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.stcTextcontroller.AppearanceFocused.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextcontroller.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stcTextcontroller.AppearanceFocused.Options.UseBackColor = True
        Me.stcTextcontroller.AppearanceFocused.Options.UseFont = True
        Me.stcTextcontroller.AppearanceFocused.Options.UseForeColor = True
        Me.stcTextcontroller.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.stcTextcontroller.AppearanceReadOnly.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextcontroller.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.stcTextcontroller.AppearanceReadOnly.Options.UseBackColor = True
        Me.stcTextcontroller.AppearanceReadOnly.Options.UseFont = True
        Me.stcTextcontroller.AppearanceReadOnly.Options.UseForeColor = True
        '
        'stcLabelcontroller
        '
        Me.stcLabelcontroller.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelcontroller.Appearance.Options.UseFont = True
        Me.stcLabelcontroller.AppearanceDisabled.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelcontroller.AppearanceDisabled.Options.UseFont = True
        Me.stcLabelcontroller.AppearanceDropDown.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelcontroller.AppearanceDropDown.Options.UseFont = True
        Me.stcLabelcontroller.AppearanceDropDownHeader.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelcontroller.AppearanceDropDownHeader.Options.UseFont = True
        Me.stcLabelcontroller.AppearanceFocused.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelcontroller.AppearanceFocused.Options.UseFont = True
        Me.stcLabelcontroller.AppearanceReadOnly.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelcontroller.AppearanceReadOnly.Options.UseFont = True
        '
        'BrMainMenu
        '
        Me.BrMainMenu.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.brToolBar})
        Me.BrMainMenu.DockControls.Add(Me.barDockControlTop)
        Me.BrMainMenu.DockControls.Add(Me.barDockControlBottom)
        Me.BrMainMenu.DockControls.Add(Me.barDockControlLeft)
        Me.BrMainMenu.DockControls.Add(Me.barDockControlRight)
        Me.BrMainMenu.Form = Me
        Me.BrMainMenu.HideBarsWhenMerging = False
        Me.BrMainMenu.Images = Me.ImageCollectionNew
        Me.BrMainMenu.MaxItemId = 2
        '
        'brToolBar
        '
        Me.brToolBar.BarAppearance.Normal.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.brToolBar.BarAppearance.Normal.Options.UseFont = True
        Me.brToolBar.BarName = My.Resources.STRING23
        Me.brToolBar.DockCol = 0
        Me.brToolBar.DockRow = 0
        Me.brToolBar.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.brToolBar.OptionsBar.AllowQuickCustomization = False
        Me.brToolBar.OptionsBar.DisableClose = True
        Me.brToolBar.OptionsBar.DisableCustomization = True
        Me.brToolBar.OptionsBar.DrawDragBorder = False
        Me.brToolBar.OptionsBar.MultiLine = True
        Me.brToolBar.OptionsBar.RotateWhenVertical = False
        Me.brToolBar.OptionsBar.UseWholeRow = True
        Me.brToolBar.Text = My.Resources.STRING23
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BrMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlTop.Size = New System.Drawing.Size(658, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 506)
        Me.barDockControlBottom.Manager = Me.BrMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(658, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.BrMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 477)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(658, 29)
        Me.barDockControlRight.Manager = Me.BrMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 477)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, My.Resources.STRING24)
        Me.ImageCollectionNew.Images.SetKeyName(1, My.Resources.STRING25)
        Me.ImageCollectionNew.Images.SetKeyName(2, My.Resources.STRING26)
        Me.ImageCollectionNew.Images.SetKeyName(3, My.Resources.STRING27)
        Me.ImageCollectionNew.InsertGalleryImage(My.Resources.STRING28, My.Resources.STRING29, DevExpress.Images.ImageResourceCache.Default.GetImage(My.Resources.STRING29), 4)
        Me.ImageCollectionNew.Images.SetKeyName(4, My.Resources.STRING28)
        Me.ImageCollectionNew.Images.SetKeyName(5, My.Resources.STRING30)
        Me.ImageCollectionNew.InsertGalleryImage(My.Resources.STRING31, My.Resources.STRING32, DevExpress.Images.ImageResourceCache.Default.GetImage(My.Resources.STRING32), 6)
        Me.ImageCollectionNew.Images.SetKeyName(6, My.Resources.STRING31)
        Me.ImageCollectionNew.Images.SetKeyName(7, My.Resources.STRING33)
        Me.ImageCollectionNew.Images.SetKeyName(8, My.Resources.STRING34)
        Me.ImageCollectionNew.Images.SetKeyName(9, My.Resources.STRING35)
        Me.ImageCollectionNew.InsertGalleryImage(My.Resources.STRING36, My.Resources.STRING37, DevExpress.Images.ImageResourceCache.Default.GetImage(My.Resources.STRING37), 10)
        Me.ImageCollectionNew.Images.SetKeyName(10, My.Resources.STRING36)
        '
        'TabMain
        '
        Me.TabMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabMain.Location = New System.Drawing.Point(0, 29)
        Me.TabMain.Name = My.Resources.STRING38
        Me.TabMain.SelectedTabPage = Me.tbpagBasicDetails
        Me.TabMain.Size = New System.Drawing.Size(658, 477)
        Me.TabMain.TabIndex = 12
        Me.TabMain.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tbpagBasicDetails, Me.tbpagBankDetails})
        '
        'tbpagBasicDetails
        '
        Me.tbpagBasicDetails.Appearance.Header.Font = New System.Drawing.Font(My.Resources.STRING12, 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbpagBasicDetails.Appearance.Header.Options.UseFont = True
        Me.tbpagBasicDetails.Appearance.HeaderActive.Font = New System.Drawing.Font(My.Resources.STRING12, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbpagBasicDetails.Appearance.HeaderActive.Options.UseFont = True
        Me.tbpagBasicDetails.Appearance.HeaderDisabled.Font = New System.Drawing.Font(My.Resources.STRING12, 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbpagBasicDetails.Appearance.HeaderDisabled.Options.UseFont = True
        Me.tbpagBasicDetails.Appearance.HeaderHotTracked.Font = New System.Drawing.Font(My.Resources.STRING12, 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbpagBasicDetails.Appearance.HeaderHotTracked.Options.UseFont = True
        Me.tbpagBasicDetails.Appearance.PageClient.Font = New System.Drawing.Font(My.Resources.STRING12, 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbpagBasicDetails.Appearance.PageClient.Options.UseFont = True
        Me.tbpagBasicDetails.Controls.Add(Me.PanelControl1)
        Me.tbpagBasicDetails.Name = My.Resources.STRING39
        Me.tbpagBasicDetails.Size = New System.Drawing.Size(652, 449)
        Me.tbpagBasicDetails.Text = My.Resources.STRING40
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.GroupControl2)
        Me.PanelControl1.Controls.Add(Me.GroupControl1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelControl1.Name = My.Resources.STRING41
        Me.PanelControl1.Size = New System.Drawing.Size(652, 449)
        Me.PanelControl1.TabIndex = 0
        '
        'GroupControl2
        '
        Me.GroupControl2.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl2.Appearance.Options.UseFont = True
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.GroupControl2.Controls.Add(Me.leCountry)
        Me.GroupControl2.Controls.Add(Me.leGSTType)
        Me.GroupControl2.Controls.Add(Me.LabelControl24)
        Me.GroupControl2.Controls.Add(Me.ctxtgstnumber)
        Me.GroupControl2.Controls.Add(Me.LabelControl17)
        Me.GroupControl2.Controls.Add(Me.ctxtTelNo3)
        Me.GroupControl2.Controls.Add(Me.ctxtTelNo2)
        Me.GroupControl2.Controls.Add(Me.ctxtPAN)
        Me.GroupControl2.Controls.Add(Me.LabelControl13)
        Me.GroupControl2.Controls.Add(Me.ctxtOracleCode)
        Me.GroupControl2.Controls.Add(Me.LabelControl12)
        Me.GroupControl2.Controls.Add(Me.ctxtReferredby)
        Me.GroupControl2.Controls.Add(Me.LabelControl27)
        Me.GroupControl2.Controls.Add(Me.ctxtEmailID)
        Me.GroupControl2.Controls.Add(Me.LabelControl41)
        Me.GroupControl2.Controls.Add(Me.ctxtPager)
        Me.GroupControl2.Controls.Add(Me.LabelControl11)
        Me.GroupControl2.Controls.Add(Me.ctxtFax)
        Me.GroupControl2.Controls.Add(Me.LabelControl29)
        Me.GroupControl2.Controls.Add(Me.ctxtMobileNo)
        Me.GroupControl2.Controls.Add(Me.LabelControl23)
        Me.GroupControl2.Controls.Add(Me.ctxtTelNo1)
        Me.GroupControl2.Controls.Add(Me.LabelControl22)
        Me.GroupControl2.Controls.Add(Me.ctxtISDSTD)
        Me.GroupControl2.Controls.Add(Me.LabelControl14)
        Me.GroupControl2.Controls.Add(Me.leState)
        Me.GroupControl2.Controls.Add(Me.ctxtPinCode)
        Me.GroupControl2.Controls.Add(Me.ctxtCity)
        Me.GroupControl2.Controls.Add(Me.LabelControl7)
        Me.GroupControl2.Controls.Add(Me.LabelControl8)
        Me.GroupControl2.Controls.Add(Me.LabelControl9)
        Me.GroupControl2.Controls.Add(Me.LabelControl10)
        Me.GroupControl2.Controls.Add(Me.ctxtAddress3)
        Me.GroupControl2.Controls.Add(Me.ctxtAddress2)
        Me.GroupControl2.Controls.Add(Me.ctxtAddress1)
        Me.GroupControl2.Controls.Add(Me.LabelControl6)
        Me.GroupControl2.Controls.Add(Me.ctxtAcPrefix)
        Me.GroupControl2.Controls.Add(Me.LabelControl5)
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl2.Location = New System.Drawing.Point(2, 156)
        Me.GroupControl2.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupControl2.Name = My.Resources.STRING42
        Me.GroupControl2.Size = New System.Drawing.Size(648, 291)
        Me.GroupControl2.TabIndex = 1
        Me.GroupControl2.Text = My.Resources.STRING43
        '
        'leCountry
        '
        Me.leCountry.Location = New System.Drawing.Point(368, 135)
        Me.leCountry.MenuManager = Me.BrMainMenu
        Me.leCountry.Name = My.Resources.STRING44
        Me.leCountry.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leCountry.Properties.NullText = My.Resources.STRING45
        Me.leCountry.Size = New System.Drawing.Size(263, 18)
        Me.leCountry.StyleController = Me.stcTextcontroller
        Me.leCountry.TabIndex = 336
        '
        'leGSTType
        '
        Me.leGSTType.Location = New System.Drawing.Point(446, 246)
        Me.leGSTType.MenuManager = Me.BrMainMenu
        Me.leGSTType.Name = My.Resources.STRING46
        Me.leGSTType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leGSTType.Properties.NullText = My.Resources.STRING47
        Me.leGSTType.Size = New System.Drawing.Size(183, 18)
        Me.leGSTType.StyleController = Me.stcTextcontroller
        Me.leGSTType.TabIndex = 335
        '
        'LabelControl24
        '
        Me.LabelControl24.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl24.Appearance.Options.UseFont = True
        Me.LabelControl24.Location = New System.Drawing.Point(368, 249)
        Me.LabelControl24.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl24.Name = My.Resources.STRING48
        Me.LabelControl24.Size = New System.Drawing.Size(49, 11)
        Me.LabelControl24.StyleController = Me.stcLabelcontroller
        Me.LabelControl24.TabIndex = 334
        Me.LabelControl24.Text = My.Resources.STRING49
        '
        'ctxtgstnumber
        '
        Me.ctxtgstnumber.Enabled = False
        Me.ctxtgstnumber.Location = New System.Drawing.Point(112, 246)
        Me.ctxtgstnumber.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtgstnumber.Name = My.Resources.STRING50
        Me.ctxtgstnumber.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtgstnumber.Properties.Mask.EditMask = My.Resources.STRING51
        Me.ctxtgstnumber.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ctxtgstnumber.Properties.MaxLength = 15
        Me.ctxtgstnumber.Size = New System.Drawing.Size(242, 18)
        Me.ctxtgstnumber.StyleController = Me.stcTextcontroller
        Me.ctxtgstnumber.TabIndex = 333
        Me.ctxtgstnumber.Tag = My.Resources.STRING52
        '
        'LabelControl17
        '
        Me.LabelControl17.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl17.Appearance.Options.UseFont = True
        Me.LabelControl17.Location = New System.Drawing.Point(9, 247)
        Me.LabelControl17.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl17.Name = My.Resources.STRING53
        Me.LabelControl17.Size = New System.Drawing.Size(64, 11)
        Me.LabelControl17.StyleController = Me.stcLabelcontroller
        Me.LabelControl17.TabIndex = 72
        Me.LabelControl17.Text = My.Resources.STRING54
        '
        'ctxtTelNo3
        '
        Me.ctxtTelNo3.Location = New System.Drawing.Point(477, 158)
        Me.ctxtTelNo3.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtTelNo3.Name = My.Resources.STRING55
        Me.ctxtTelNo3.Properties.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtTelNo3.Properties.Appearance.Options.UseFont = True
        Me.ctxtTelNo3.Properties.AutoHeight = False
        Me.ctxtTelNo3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtTelNo3.Properties.MaxLength = 18
        Me.ctxtTelNo3.Properties.Tag = My.Resources.STRING56
        Me.ctxtTelNo3.Size = New System.Drawing.Size(153, 19)
        Me.ctxtTelNo3.StyleController = Me.stcTextcontroller
        Me.ctxtTelNo3.TabIndex = 11
        Me.ctxtTelNo3.Tag = My.Resources.STRING57
        '
        'ctxtTelNo2
        '
        Me.ctxtTelNo2.Location = New System.Drawing.Point(387, 158)
        Me.ctxtTelNo2.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtTelNo2.Name = My.Resources.STRING58
        Me.ctxtTelNo2.Properties.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtTelNo2.Properties.Appearance.Options.UseFont = True
        Me.ctxtTelNo2.Properties.AutoHeight = False
        Me.ctxtTelNo2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtTelNo2.Properties.MaxLength = 18
        Me.ctxtTelNo2.Properties.Tag = My.Resources.STRING56
        Me.ctxtTelNo2.Size = New System.Drawing.Size(88, 19)
        Me.ctxtTelNo2.StyleController = Me.stcTextcontroller
        Me.ctxtTelNo2.TabIndex = 10
        Me.ctxtTelNo2.Tag = My.Resources.STRING57
        '
        'ctxtPAN
        '
        Me.ctxtPAN.Location = New System.Drawing.Point(368, 201)
        Me.ctxtPAN.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtPAN.Name = My.Resources.STRING59
        Me.ctxtPAN.Properties.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtPAN.Properties.Appearance.Options.UseFont = True
        Me.ctxtPAN.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtPAN.Properties.Mask.EditMask = My.Resources.STRING60
        Me.ctxtPAN.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.RegEx
        Me.ctxtPAN.Properties.MaxLength = 10
        Me.ctxtPAN.Properties.Tag = My.Resources.STRING61
        Me.ctxtPAN.Size = New System.Drawing.Size(262, 18)
        Me.ctxtPAN.StyleController = Me.stcTextcontroller
        Me.ctxtPAN.TabIndex = 16
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl13.Appearance.Options.UseFont = True
        Me.LabelControl13.Location = New System.Drawing.Point(238, 203)
        Me.LabelControl13.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl13.Name = My.Resources.STRING62
        Me.LabelControl13.Size = New System.Drawing.Size(87, 11)
        Me.LabelControl13.StyleController = Me.stcLabelcontroller
        Me.LabelControl13.TabIndex = 70
        Me.LabelControl13.Text = My.Resources.STRING63
        '
        'ctxtOracleCode
        '
        Me.ctxtOracleCode.Location = New System.Drawing.Point(368, 223)
        Me.ctxtOracleCode.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtOracleCode.Name = My.Resources.STRING64
        Me.ctxtOracleCode.Properties.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtOracleCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtOracleCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtOracleCode.Properties.MaxLength = 10
        Me.ctxtOracleCode.Properties.Tag = My.Resources.STRING65
        Me.ctxtOracleCode.Size = New System.Drawing.Size(262, 18)
        Me.ctxtOracleCode.StyleController = Me.stcTextcontroller
        Me.ctxtOracleCode.TabIndex = 18
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Appearance.Options.UseFont = True
        Me.LabelControl12.Location = New System.Drawing.Point(238, 223)
        Me.LabelControl12.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl12.Name = My.Resources.STRING66
        Me.LabelControl12.Size = New System.Drawing.Size(120, 11)
        Me.LabelControl12.StyleController = Me.stcLabelcontroller
        Me.LabelControl12.TabIndex = 67
        Me.LabelControl12.Text = My.Resources.STRING67
        '
        'ctxtReferredby
        '
        Me.ctxtReferredby.Location = New System.Drawing.Point(112, 223)
        Me.ctxtReferredby.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtReferredby.Name = My.Resources.STRING68
        Me.ctxtReferredby.Properties.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtReferredby.Properties.Appearance.Options.UseFont = True
        Me.ctxtReferredby.Properties.AutoHeight = False
        Me.ctxtReferredby.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtReferredby.Properties.MaxLength = 30
        Me.ctxtReferredby.Properties.Tag = My.Resources.STRING69
        Me.ctxtReferredby.Size = New System.Drawing.Size(119, 19)
        Me.ctxtReferredby.StyleController = Me.stcTextcontroller
        Me.ctxtReferredby.TabIndex = 17
        Me.ctxtReferredby.Tag = My.Resources.STRING69
        '
        'LabelControl27
        '
        Me.LabelControl27.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl27.Appearance.Options.UseFont = True
        Me.LabelControl27.Location = New System.Drawing.Point(9, 224)
        Me.LabelControl27.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl27.Name = My.Resources.STRING70
        Me.LabelControl27.Size = New System.Drawing.Size(56, 11)
        Me.LabelControl27.StyleController = Me.stcLabelcontroller
        Me.LabelControl27.TabIndex = 65
        Me.LabelControl27.Text = My.Resources.STRING71
        '
        'ctxtEmailID
        '
        Me.ctxtEmailID.Location = New System.Drawing.Point(112, 202)
        Me.ctxtEmailID.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtEmailID.Name = My.Resources.STRING72
        Me.ctxtEmailID.Properties.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtEmailID.Properties.Appearance.Options.UseFont = True
        Me.ctxtEmailID.Properties.AutoHeight = False
        Me.ctxtEmailID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.ctxtEmailID.Properties.MaxLength = 250
        Me.ctxtEmailID.Properties.Tag = My.Resources.STRING73
        Me.ctxtEmailID.Size = New System.Drawing.Size(119, 19)
        Me.ctxtEmailID.StyleController = Me.stcTextcontroller
        Me.ctxtEmailID.TabIndex = 15
        Me.ctxtEmailID.Tag = My.Resources.STRING74
        '
        'LabelControl41
        '
        Me.LabelControl41.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl41.Appearance.Options.UseFont = True
        Me.LabelControl41.Location = New System.Drawing.Point(9, 203)
        Me.LabelControl41.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl41.Name = My.Resources.STRING75
        Me.LabelControl41.Size = New System.Drawing.Size(41, 11)
        Me.LabelControl41.StyleController = Me.stcLabelcontroller
        Me.LabelControl41.TabIndex = 64
        Me.LabelControl41.Text = My.Resources.STRING76
        '
        'ctxtPager
        '
        Me.ctxtPager.Location = New System.Drawing.Point(446, 180)
        Me.ctxtPager.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtPager.Name = My.Resources.STRING77
        Me.ctxtPager.Properties.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtPager.Properties.Appearance.Options.UseFont = True
        Me.ctxtPager.Properties.AutoHeight = False
        Me.ctxtPager.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtPager.Properties.MaxLength = 12
        Me.ctxtPager.Properties.Tag = My.Resources.STRING56
        Me.ctxtPager.Size = New System.Drawing.Size(185, 19)
        Me.ctxtPager.StyleController = Me.stcTextcontroller
        Me.ctxtPager.TabIndex = 14
        Me.ctxtPager.Tag = My.Resources.STRING57
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Appearance.Options.UseFont = True
        Me.LabelControl11.Location = New System.Drawing.Point(390, 181)
        Me.LabelControl11.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl11.Name = My.Resources.STRING78
        Me.LabelControl11.Size = New System.Drawing.Size(46, 11)
        Me.LabelControl11.StyleController = Me.stcLabelcontroller
        Me.LabelControl11.TabIndex = 61
        Me.LabelControl11.Text = My.Resources.STRING79
        '
        'ctxtFax
        '
        Me.ctxtFax.Location = New System.Drawing.Point(112, 181)
        Me.ctxtFax.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtFax.Name = My.Resources.STRING80
        Me.ctxtFax.Properties.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtFax.Properties.Appearance.Options.UseFont = True
        Me.ctxtFax.Properties.AutoHeight = False
        Me.ctxtFax.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtFax.Properties.MaxLength = 15
        Me.ctxtFax.Properties.Tag = My.Resources.STRING81
        Me.ctxtFax.Size = New System.Drawing.Size(119, 19)
        Me.ctxtFax.StyleController = Me.stcTextcontroller
        Me.ctxtFax.TabIndex = 12
        Me.ctxtFax.Tag = My.Resources.STRING82
        '
        'LabelControl29
        '
        Me.LabelControl29.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl29.Appearance.Options.UseFont = True
        Me.LabelControl29.Location = New System.Drawing.Point(9, 180)
        Me.LabelControl29.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl29.Name = My.Resources.STRING83
        Me.LabelControl29.Size = New System.Drawing.Size(18, 11)
        Me.LabelControl29.StyleController = Me.stcLabelcontroller
        Me.LabelControl29.TabIndex = 59
        Me.LabelControl29.Text = My.Resources.STRING84
        '
        'ctxtMobileNo
        '
        Me.ctxtMobileNo.Location = New System.Drawing.Point(297, 180)
        Me.ctxtMobileNo.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtMobileNo.Name = My.Resources.STRING85
        Me.ctxtMobileNo.Properties.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtMobileNo.Properties.Appearance.Options.UseFont = True
        Me.ctxtMobileNo.Properties.AutoHeight = False
        Me.ctxtMobileNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtMobileNo.Properties.MaxLength = 10
        Me.ctxtMobileNo.Properties.Tag = My.Resources.STRING56
        Me.ctxtMobileNo.Size = New System.Drawing.Size(88, 19)
        Me.ctxtMobileNo.StyleController = Me.stcTextcontroller
        Me.ctxtMobileNo.TabIndex = 13
        Me.ctxtMobileNo.Tag = My.Resources.STRING69
        '
        'LabelControl23
        '
        Me.LabelControl23.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl23.Appearance.Options.UseFont = True
        Me.LabelControl23.Location = New System.Drawing.Point(238, 181)
        Me.LabelControl23.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl23.Name = My.Resources.STRING86
        Me.LabelControl23.Size = New System.Drawing.Size(52, 11)
        Me.LabelControl23.StyleController = Me.stcLabelcontroller
        Me.LabelControl23.TabIndex = 57
        Me.LabelControl23.Text = My.Resources.STRING87
        '
        'ctxtTelNo1
        '
        Me.ctxtTelNo1.Location = New System.Drawing.Point(297, 158)
        Me.ctxtTelNo1.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtTelNo1.Name = My.Resources.STRING88
        Me.ctxtTelNo1.Properties.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtTelNo1.Properties.Appearance.Options.UseFont = True
        Me.ctxtTelNo1.Properties.AutoHeight = False
        Me.ctxtTelNo1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtTelNo1.Properties.MaxLength = 18
        Me.ctxtTelNo1.Properties.Tag = My.Resources.STRING56
        Me.ctxtTelNo1.Size = New System.Drawing.Size(88, 19)
        Me.ctxtTelNo1.StyleController = Me.stcTextcontroller
        Me.ctxtTelNo1.TabIndex = 9
        Me.ctxtTelNo1.Tag = My.Resources.STRING57
        '
        'LabelControl22
        '
        Me.LabelControl22.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl22.Appearance.Options.UseFont = True
        Me.LabelControl22.Location = New System.Drawing.Point(238, 159)
        Me.LabelControl22.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl22.Name = My.Resources.STRING89
        Me.LabelControl22.Size = New System.Drawing.Size(54, 11)
        Me.LabelControl22.StyleController = Me.stcLabelcontroller
        Me.LabelControl22.TabIndex = 56
        Me.LabelControl22.Text = My.Resources.STRING90
        '
        'ctxtISDSTD
        '
        Me.ctxtISDSTD.Location = New System.Drawing.Point(112, 159)
        Me.ctxtISDSTD.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtISDSTD.Name = My.Resources.STRING91
        Me.ctxtISDSTD.Properties.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtISDSTD.Properties.Appearance.Options.UseFont = True
        Me.ctxtISDSTD.Properties.AutoHeight = False
        Me.ctxtISDSTD.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtISDSTD.Properties.MaxLength = 10
        Me.ctxtISDSTD.Properties.Tag = My.Resources.STRING92
        Me.ctxtISDSTD.Size = New System.Drawing.Size(119, 19)
        Me.ctxtISDSTD.StyleController = Me.stcTextcontroller
        Me.ctxtISDSTD.TabIndex = 8
        Me.ctxtISDSTD.Tag = My.Resources.STRING82
        '
        'LabelControl14
        '
        Me.LabelControl14.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl14.Appearance.Options.UseFont = True
        Me.LabelControl14.Location = New System.Drawing.Point(9, 159)
        Me.LabelControl14.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl14.Name = My.Resources.STRING93
        Me.LabelControl14.Size = New System.Drawing.Size(63, 11)
        Me.LabelControl14.StyleController = Me.stcLabelcontroller
        Me.LabelControl14.TabIndex = 55
        Me.LabelControl14.Text = My.Resources.STRING94
        '
        'leState
        '
        Me.leState.Location = New System.Drawing.Point(112, 135)
        Me.leState.Margin = New System.Windows.Forms.Padding(2)
        Me.leState.MenuManager = Me.BrMainMenu
        Me.leState.Name = My.Resources.STRING95
        Me.leState.Properties.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leState.Properties.Appearance.Options.UseFont = True
        Me.leState.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leState.Properties.NullText = My.Resources.STRING45
        Me.leState.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.leState.Size = New System.Drawing.Size(185, 18)
        Me.leState.StyleController = Me.stcTextcontroller
        Me.leState.TabIndex = 6
        '
        'ctxtPinCode
        '
        Me.ctxtPinCode.Location = New System.Drawing.Point(368, 113)
        Me.ctxtPinCode.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtPinCode.Name = My.Resources.STRING96
        Me.ctxtPinCode.Properties.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtPinCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtPinCode.Properties.AutoHeight = False
        Me.ctxtPinCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtPinCode.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ctxtPinCode.Properties.MaxLength = 6
        Me.ctxtPinCode.Properties.Tag = My.Resources.STRING97
        Me.ctxtPinCode.Size = New System.Drawing.Size(262, 19)
        Me.ctxtPinCode.StyleController = Me.stcTextcontroller
        Me.ctxtPinCode.TabIndex = 5
        Me.ctxtPinCode.Tag = My.Resources.STRING82
        '
        'ctxtCity
        '
        Me.ctxtCity.Location = New System.Drawing.Point(112, 113)
        Me.ctxtCity.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtCity.Name = My.Resources.STRING98
        Me.ctxtCity.Properties.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtCity.Properties.Appearance.Options.UseFont = True
        Me.ctxtCity.Properties.AutoHeight = False
        Me.ctxtCity.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCity.Properties.MaxLength = 20
        Me.ctxtCity.Properties.Tag = My.Resources.STRING99
        Me.ctxtCity.Size = New System.Drawing.Size(185, 19)
        Me.ctxtCity.StyleController = Me.stcTextcontroller
        Me.ctxtCity.TabIndex = 4
        Me.ctxtCity.Tag = My.Resources.STRING100
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Appearance.Options.UseFont = True
        Me.LabelControl7.Location = New System.Drawing.Point(313, 137)
        Me.LabelControl7.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl7.Name = My.Resources.STRING101
        Me.LabelControl7.Size = New System.Drawing.Size(40, 11)
        Me.LabelControl7.StyleController = Me.stcLabelcontroller
        Me.LabelControl7.TabIndex = 18
        Me.LabelControl7.Text = My.Resources.STRING102
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Appearance.Options.UseFont = True
        Me.LabelControl8.Location = New System.Drawing.Point(313, 114)
        Me.LabelControl8.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl8.Name = My.Resources.STRING103
        Me.LabelControl8.Size = New System.Drawing.Size(44, 11)
        Me.LabelControl8.StyleController = Me.stcLabelcontroller
        Me.LabelControl8.TabIndex = 17
        Me.LabelControl8.Text = My.Resources.STRING104
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Appearance.Options.UseFont = True
        Me.LabelControl9.Location = New System.Drawing.Point(9, 113)
        Me.LabelControl9.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl9.Name = My.Resources.STRING105
        Me.LabelControl9.Size = New System.Drawing.Size(19, 11)
        Me.LabelControl9.StyleController = Me.stcLabelcontroller
        Me.LabelControl9.TabIndex = 16
        Me.LabelControl9.Text = My.Resources.STRING106
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Appearance.Options.UseFont = True
        Me.LabelControl10.Location = New System.Drawing.Point(9, 135)
        Me.LabelControl10.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl10.Name = My.Resources.STRING107
        Me.LabelControl10.Size = New System.Drawing.Size(27, 11)
        Me.LabelControl10.StyleController = Me.stcLabelcontroller
        Me.LabelControl10.TabIndex = 14
        Me.LabelControl10.Text = My.Resources.STRING108
        '
        'ctxtAddress3
        '
        Me.ctxtAddress3.Location = New System.Drawing.Point(112, 91)
        Me.ctxtAddress3.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtAddress3.Name = My.Resources.STRING109
        Me.ctxtAddress3.Properties.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAddress3.Properties.Appearance.Options.UseFont = True
        Me.ctxtAddress3.Properties.AutoHeight = False
        Me.ctxtAddress3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAddress3.Properties.MaxLength = 45
        Me.ctxtAddress3.Properties.Tag = My.Resources.STRING110
        Me.ctxtAddress3.Size = New System.Drawing.Size(517, 19)
        Me.ctxtAddress3.StyleController = Me.stcTextcontroller
        Me.ctxtAddress3.TabIndex = 3
        Me.ctxtAddress3.Tag = My.Resources.STRING111
        '
        'ctxtAddress2
        '
        Me.ctxtAddress2.Location = New System.Drawing.Point(112, 70)
        Me.ctxtAddress2.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtAddress2.Name = My.Resources.STRING112
        Me.ctxtAddress2.Properties.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAddress2.Properties.Appearance.Options.UseFont = True
        Me.ctxtAddress2.Properties.AutoHeight = False
        Me.ctxtAddress2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAddress2.Properties.MaxLength = 45
        Me.ctxtAddress2.Properties.Tag = My.Resources.STRING110
        Me.ctxtAddress2.Size = New System.Drawing.Size(517, 19)
        Me.ctxtAddress2.StyleController = Me.stcTextcontroller
        Me.ctxtAddress2.TabIndex = 2
        Me.ctxtAddress2.Tag = My.Resources.STRING111
        '
        'ctxtAddress1
        '
        Me.ctxtAddress1.Location = New System.Drawing.Point(112, 48)
        Me.ctxtAddress1.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtAddress1.Name = My.Resources.STRING113
        Me.ctxtAddress1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.ctxtAddress1.Properties.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAddress1.Properties.Appearance.Options.UseFont = True
        Me.ctxtAddress1.Properties.AutoHeight = False
        Me.ctxtAddress1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAddress1.Properties.EditFormat.FormatString = My.Resources.STRING114
        Me.ctxtAddress1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.ctxtAddress1.Properties.MaxLength = 45
        Me.ctxtAddress1.Properties.Tag = My.Resources.STRING110
        Me.ctxtAddress1.Size = New System.Drawing.Size(517, 19)
        Me.ctxtAddress1.StyleController = Me.stcTextcontroller
        Me.ctxtAddress1.TabIndex = 1
        Me.ctxtAddress1.Tag = My.Resources.STRING111
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Appearance.Options.UseFont = True
        Me.LabelControl6.Location = New System.Drawing.Point(9, 50)
        Me.LabelControl6.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl6.Name = My.Resources.STRING116
        Me.LabelControl6.Size = New System.Drawing.Size(39, 11)
        Me.LabelControl6.StyleController = Me.stcLabelcontroller
        Me.LabelControl6.TabIndex = 7
        Me.LabelControl6.Text = My.Resources.STRING117
        '
        'ctxtAcPrefix
        '
        Me.ctxtAcPrefix.Location = New System.Drawing.Point(112, 26)
        Me.ctxtAcPrefix.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtAcPrefix.Name = My.Resources.STRING118
        Me.ctxtAcPrefix.Properties.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAcPrefix.Properties.Appearance.Options.UseFont = True
        Me.ctxtAcPrefix.Properties.AutoHeight = False
        Me.ctxtAcPrefix.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAcPrefix.Properties.MaxLength = 10
        Me.ctxtAcPrefix.Properties.Tag = My.Resources.STRING69
        Me.ctxtAcPrefix.Size = New System.Drawing.Size(177, 19)
        Me.ctxtAcPrefix.StyleController = Me.stcTextcontroller
        Me.ctxtAcPrefix.TabIndex = 0
        Me.ctxtAcPrefix.Tag = My.Resources.STRING100
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Appearance.Options.UseFont = True
        Me.LabelControl5.Location = New System.Drawing.Point(9, 29)
        Me.LabelControl5.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl5.Name = My.Resources.STRING119
        Me.LabelControl5.Size = New System.Drawing.Size(72, 11)
        Me.LabelControl5.StyleController = Me.stcLabelcontroller
        Me.LabelControl5.TabIndex = 2
        Me.LabelControl5.Text = My.Resources.STRING120
        '
        'GroupControl1
        '
        Me.GroupControl1.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.Appearance.Options.UseFont = True
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.AppearanceCaption.Options.UseFont = True
        Me.GroupControl1.Controls.Add(Me.ctxtFirmnumber)
        Me.GroupControl1.Controls.Add(Me.ccboFirmnumber)
        Me.GroupControl1.Controls.Add(Me.lblFirmnumber)
        Me.GroupControl1.Controls.Add(Me.PanelControl3)
        Me.GroupControl1.Controls.Add(Me.chkRestrict)
        Me.GroupControl1.Controls.Add(Me.LabelControl4)
        Me.GroupControl1.Controls.Add(Me.leAccountType)
        Me.GroupControl1.Controls.Add(Me.LabelControl3)
        Me.GroupControl1.Controls.Add(Me.LabelControl2)
        Me.GroupControl1.Controls.Add(Me.ctxtAcCode)
        Me.GroupControl1.Controls.Add(Me.ctxtcChequeName)
        Me.GroupControl1.Controls.Add(Me.LabelControl1)
        Me.GroupControl1.Controls.Add(Me.ctxtAcName)
        Me.GroupControl1.Controls.Add(Me.lblLdUserName)
        Me.GroupControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupControl1.Location = New System.Drawing.Point(2, 2)
        Me.GroupControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupControl1.Name = My.Resources.STRING121
        Me.GroupControl1.Size = New System.Drawing.Size(648, 154)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = My.Resources.STRING122
        '
        'ctxtFirmnumber
        '
        Me.ctxtFirmnumber.Enabled = False
        Me.ctxtFirmnumber.Location = New System.Drawing.Point(112, 26)
        Me.ctxtFirmnumber.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtFirmnumber.MenuManager = Me.BrMainMenu
        Me.ctxtFirmnumber.Name = My.Resources.STRING123
        Me.ctxtFirmnumber.Properties.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtFirmnumber.Properties.Appearance.Options.UseFont = True
        Me.ctxtFirmnumber.Properties.AutoHeight = False
        Me.ctxtFirmnumber.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtFirmnumber.Properties.MaxLength = 15
        Me.ctxtFirmnumber.Size = New System.Drawing.Size(348, 19)
        Me.ctxtFirmnumber.StyleController = Me.stcTextcontroller
        Me.ctxtFirmnumber.TabIndex = 0
        '
        'ccboFirmnumber
        '
        Me.ccboFirmnumber.Location = New System.Drawing.Point(112, 26)
        Me.ccboFirmnumber.Margin = New System.Windows.Forms.Padding(2)
        Me.ccboFirmnumber.MenuManager = Me.BrMainMenu
        Me.ccboFirmnumber.Name = My.Resources.STRING124
        Me.ccboFirmnumber.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ccboFirmnumber.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ccboFirmnumber.Size = New System.Drawing.Size(348, 18)
        Me.ccboFirmnumber.StyleController = Me.stcTextcontroller
        Me.ccboFirmnumber.TabIndex = 53
        '
        'lblFirmnumber
        '
        Me.lblFirmnumber.Location = New System.Drawing.Point(9, 27)
        Me.lblFirmnumber.Margin = New System.Windows.Forms.Padding(2)
        Me.lblFirmnumber.Name = My.Resources.STRING125
        Me.lblFirmnumber.Size = New System.Drawing.Size(61, 11)
        Me.lblFirmnumber.StyleController = Me.stcLabelcontroller
        Me.lblFirmnumber.TabIndex = 51
        Me.lblFirmnumber.Text = My.Resources.STRING126
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.GroupControl4)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl3.Location = New System.Drawing.Point(464, 20)
        Me.PanelControl3.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelControl3.Name = My.Resources.STRING127
        Me.PanelControl3.Size = New System.Drawing.Size(182, 132)
        Me.PanelControl3.TabIndex = 49
        '
        'GroupControl4
        '
        Me.GroupControl4.AppearanceCaption.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl4.AppearanceCaption.Options.UseFont = True
        Me.GroupControl4.AppearanceCaption.Options.UseTextOptions = True
        Me.GroupControl4.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GroupControl4.Controls.Add(Me.grConFirmDetail)
        Me.GroupControl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl4.Location = New System.Drawing.Point(2, 2)
        Me.GroupControl4.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupControl4.Name = My.Resources.STRING128
        Me.GroupControl4.Size = New System.Drawing.Size(178, 128)
        Me.GroupControl4.TabIndex = 36
        Me.GroupControl4.Text = My.Resources.STRING129
        '
        'grConFirmDetail
        '
        Me.grConFirmDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConFirmDetail.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConFirmDetail.Location = New System.Drawing.Point(2, 20)
        Me.grConFirmDetail.MainView = Me.grvwFirmDetail
        Me.grConFirmDetail.Margin = New System.Windows.Forms.Padding(2)
        Me.grConFirmDetail.MenuManager = Me.BrMainMenu
        Me.grConFirmDetail.Name = My.Resources.STRING130
        Me.grConFirmDetail.Size = New System.Drawing.Size(174, 106)
        Me.grConFirmDetail.TabIndex = 36
        Me.grConFirmDetail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwFirmDetail})
        '
        'grvwFirmDetail
        '
        Me.grvwFirmDetail.GridControl = Me.grConFirmDetail
        Me.grvwFirmDetail.Name = My.Resources.STRING131
        Me.grvwFirmDetail.OptionsView.ShowColumnHeaders = False
        Me.grvwFirmDetail.OptionsView.ShowGroupPanel = False
        '
        'chkRestrict
        '
        Me.chkRestrict.Location = New System.Drawing.Point(433, 120)
        Me.chkRestrict.Margin = New System.Windows.Forms.Padding(2)
        Me.chkRestrict.Name = My.Resources.STRING132
        Me.chkRestrict.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.chkRestrict.Properties.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRestrict.Properties.Appearance.Options.UseBackColor = True
        Me.chkRestrict.Properties.Appearance.Options.UseFont = True
        Me.chkRestrict.Properties.Caption = My.Resources.STRING34
        Me.chkRestrict.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkRestrict.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkRestrict.Size = New System.Drawing.Size(23, 19)
        Me.chkRestrict.StyleController = Me.stcLabelcontroller
        Me.chkRestrict.TabIndex = 5
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(312, 122)
        Me.LabelControl4.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl4.Name = My.Resources.STRING133
        Me.LabelControl4.Size = New System.Drawing.Size(113, 11)
        Me.LabelControl4.StyleController = Me.stcLabelcontroller
        Me.LabelControl4.TabIndex = 9
        Me.LabelControl4.Text = My.Resources.STRING134
        '
        'leAccountType
        '
        Me.leAccountType.Location = New System.Drawing.Point(112, 120)
        Me.leAccountType.Margin = New System.Windows.Forms.Padding(2)
        Me.leAccountType.MenuManager = Me.BrMainMenu
        Me.leAccountType.Name = My.Resources.STRING135
        Me.leAccountType.Properties.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leAccountType.Properties.Appearance.Options.UseFont = True
        Me.leAccountType.Properties.AutoHeight = False
        Me.leAccountType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Minus)})
        Me.leAccountType.Properties.NullText = My.Resources.STRING45
        Me.leAccountType.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leAccountType.Properties.ShowPopupShadow = False
        Me.leAccountType.Size = New System.Drawing.Size(196, 19)
        Me.leAccountType.StyleController = Me.stcTextcontroller
        Me.leAccountType.TabIndex = 4
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(9, 121)
        Me.LabelControl3.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl3.Name = My.Resources.STRING136
        Me.LabelControl3.Size = New System.Drawing.Size(73, 11)
        Me.LabelControl3.StyleController = Me.stcLabelcontroller
        Me.LabelControl3.TabIndex = 7
        Me.LabelControl3.Text = My.Resources.STRING137
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(9, 51)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl2.Name = My.Resources.STRING138
        Me.LabelControl2.Size = New System.Drawing.Size(74, 11)
        Me.LabelControl2.StyleController = Me.stcLabelcontroller
        Me.LabelControl2.TabIndex = 6
        Me.LabelControl2.Text = My.Resources.STRING139
        '
        'ctxtAcCode
        '
        Me.ctxtAcCode.Location = New System.Drawing.Point(112, 50)
        Me.ctxtAcCode.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtAcCode.Name = My.Resources.STRING140
        Me.ctxtAcCode.Properties.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAcCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtAcCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAcCode.Properties.MaxLength = 10
        Me.ctxtAcCode.Properties.Tag = My.Resources.STRING141
        Me.ctxtAcCode.Size = New System.Drawing.Size(348, 18)
        Me.ctxtAcCode.StyleController = Me.stcTextcontroller
        Me.ctxtAcCode.TabIndex = 1
        '
        'ctxtcChequeName
        '
        Me.ctxtcChequeName.Location = New System.Drawing.Point(112, 97)
        Me.ctxtcChequeName.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtcChequeName.Name = My.Resources.STRING142
        Me.ctxtcChequeName.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.ctxtcChequeName.Properties.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtcChequeName.Properties.Appearance.Options.UseFont = True
        Me.ctxtcChequeName.Properties.AutoHeight = False
        Me.ctxtcChequeName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtcChequeName.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.ctxtcChequeName.Properties.MaxLength = 70
        Me.ctxtcChequeName.Properties.Tag = My.Resources.STRING143
        Me.ctxtcChequeName.Size = New System.Drawing.Size(348, 19)
        Me.ctxtcChequeName.StyleController = Me.stcTextcontroller
        Me.ctxtcChequeName.TabIndex = 3
        Me.ctxtcChequeName.Tag = My.Resources.STRING144
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(9, 99)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl1.Name = My.Resources.STRING145
        Me.LabelControl1.Size = New System.Drawing.Size(97, 11)
        Me.LabelControl1.StyleController = Me.stcLabelcontroller
        Me.LabelControl1.TabIndex = 3
        Me.LabelControl1.Text = My.Resources.STRING146
        '
        'ctxtAcName
        '
        Me.ctxtAcName.Location = New System.Drawing.Point(112, 74)
        Me.ctxtAcName.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtAcName.Name = My.Resources.STRING147
        Me.ctxtAcName.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.ctxtAcName.Properties.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAcName.Properties.Appearance.Options.UseFont = True
        Me.ctxtAcName.Properties.AutoHeight = False
        Me.ctxtAcName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAcName.Properties.EditFormat.FormatString = My.Resources.STRING114
        Me.ctxtAcName.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.ctxtAcName.Properties.MaxLength = 70
        Me.ctxtAcName.Properties.Tag = My.Resources.STRING148
        Me.ctxtAcName.Size = New System.Drawing.Size(348, 19)
        Me.ctxtAcName.StyleController = Me.stcTextcontroller
        Me.ctxtAcName.TabIndex = 2
        Me.ctxtAcName.Tag = My.Resources.STRING144
        '
        'lblLdUserName
        '
        Me.lblLdUserName.Location = New System.Drawing.Point(9, 76)
        Me.lblLdUserName.Margin = New System.Windows.Forms.Padding(2)
        Me.lblLdUserName.Name = My.Resources.STRING149
        Me.lblLdUserName.Size = New System.Drawing.Size(77, 11)
        Me.lblLdUserName.StyleController = Me.stcLabelcontroller
        Me.lblLdUserName.TabIndex = 1
        Me.lblLdUserName.Text = My.Resources.STRING150
        '
        'tbpagBankDetails
        '
        Me.tbpagBankDetails.Appearance.Header.Font = New System.Drawing.Font(My.Resources.STRING12, 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbpagBankDetails.Appearance.Header.Options.UseFont = True
        Me.tbpagBankDetails.Appearance.HeaderActive.Font = New System.Drawing.Font(My.Resources.STRING12, 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbpagBankDetails.Appearance.HeaderActive.Options.UseFont = True
        Me.tbpagBankDetails.Controls.Add(Me.PanelControl2)
        Me.tbpagBankDetails.Name = My.Resources.STRING151
        Me.tbpagBankDetails.Size = New System.Drawing.Size(652, 449)
        Me.tbpagBankDetails.Text = My.Resources.STRING152
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.GroupControl3)
        Me.PanelControl2.Controls.Add(Me.grpLDDetails)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl2.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl2.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelControl2.Name = My.Resources.STRING153
        Me.PanelControl2.Size = New System.Drawing.Size(652, 449)
        Me.PanelControl2.TabIndex = 1
        '
        'GroupControl3
        '
        Me.GroupControl3.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.GroupControl3.Appearance.Options.UseBackColor = True
        Me.GroupControl3.AppearanceCaption.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl3.AppearanceCaption.Options.UseFont = True
        Me.GroupControl3.AppearanceCaption.Options.UseTextOptions = True
        Me.GroupControl3.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GroupControl3.Controls.Add(Me.grConldbankdetails)
        Me.GroupControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl3.Location = New System.Drawing.Point(2, 107)
        Me.GroupControl3.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupControl3.Name = My.Resources.STRING154
        Me.GroupControl3.Size = New System.Drawing.Size(648, 340)
        Me.GroupControl3.TabIndex = 1
        Me.GroupControl3.Text = My.Resources.STRING155
        '
        'grConldbankdetails
        '
        Me.grConldbankdetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConldbankdetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConldbankdetails.Location = New System.Drawing.Point(2, 20)
        Me.grConldbankdetails.MainView = Me.grVwldbankdetails
        Me.grConldbankdetails.Margin = New System.Windows.Forms.Padding(2)
        Me.grConldbankdetails.MenuManager = Me.BrMainMenu
        Me.grConldbankdetails.Name = My.Resources.STRING156
        Me.grConldbankdetails.Size = New System.Drawing.Size(644, 318)
        Me.grConldbankdetails.TabIndex = 0
        Me.grConldbankdetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwldbankdetails})
        '
        'grVwldbankdetails
        '
        Me.grVwldbankdetails.GridControl = Me.grConldbankdetails
        Me.grVwldbankdetails.Name = My.Resources.STRING157
        Me.grVwldbankdetails.OptionsView.ShowGroupPanel = False
        '
        'grpLDDetails
        '
        Me.grpLDDetails.AppearanceCaption.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpLDDetails.AppearanceCaption.Options.UseFont = True
        Me.grpLDDetails.Controls.Add(Me.LabelControl26)
        Me.grpLDDetails.Controls.Add(Me.leSourceBank)
        Me.grpLDDetails.Controls.Add(Me.leldBankCMS)
        Me.grpLDDetails.Controls.Add(Me.LabelControl15)
        Me.grpLDDetails.Controls.Add(Me.leldbankpoaflag)
        Me.grpLDDetails.Controls.Add(Me.leldbankactype)
        Me.grpLDDetails.Controls.Add(Me.ctxtldbrcode)
        Me.grpLDDetails.Controls.Add(Me.LabelControl16)
        Me.grpLDDetails.Controls.Add(Me.LabelControl18)
        Me.grpLDDetails.Controls.Add(Me.ctxtldbankmicr)
        Me.grpLDDetails.Controls.Add(Me.LabelControl19)
        Me.grpLDDetails.Controls.Add(Me.ctxtldbankacno)
        Me.grpLDDetails.Controls.Add(Me.LabelControl20)
        Me.grpLDDetails.Controls.Add(Me.leldBankName)
        Me.grpLDDetails.Controls.Add(Me.LabelControl21)
        Me.grpLDDetails.Controls.Add(Me.LabelControl25)
        Me.grpLDDetails.Dock = System.Windows.Forms.DockStyle.Top
        Me.grpLDDetails.Location = New System.Drawing.Point(2, 2)
        Me.grpLDDetails.Margin = New System.Windows.Forms.Padding(2)
        Me.grpLDDetails.Name = My.Resources.STRING158
        Me.grpLDDetails.Size = New System.Drawing.Size(648, 105)
        Me.grpLDDetails.TabIndex = 0
        Me.grpLDDetails.Text = My.Resources.STRING155
        '
        'LabelControl26
        '
        Me.LabelControl26.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl26.Appearance.Options.UseFont = True
        Me.LabelControl26.Location = New System.Drawing.Point(8, 77)
        Me.LabelControl26.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl26.Name = My.Resources.STRING159
        Me.LabelControl26.Size = New System.Drawing.Size(64, 11)
        Me.LabelControl26.StyleController = Me.stcLabelcontroller
        Me.LabelControl26.TabIndex = 27
        Me.LabelControl26.Text = My.Resources.STRING160
        '
        'leSourceBank
        '
        Me.leSourceBank.Location = New System.Drawing.Point(91, 75)
        Me.leSourceBank.MenuManager = Me.BrMainMenu
        Me.leSourceBank.Name = My.Resources.STRING161
        Me.leSourceBank.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leSourceBank.Properties.NullText = My.Resources.STRING45
        Me.leSourceBank.Size = New System.Drawing.Size(161, 18)
        Me.leSourceBank.StyleController = Me.stcTextcontroller
        Me.leSourceBank.TabIndex = 26
        '
        'leldBankCMS
        '
        Me.leldBankCMS.Location = New System.Drawing.Point(91, 51)
        Me.leldBankCMS.Margin = New System.Windows.Forms.Padding(2)
        Me.leldBankCMS.MenuManager = Me.BrMainMenu
        Me.leldBankCMS.Name = My.Resources.STRING162
        Me.leldBankCMS.Properties.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leldBankCMS.Properties.Appearance.Options.UseFont = True
        Me.leldBankCMS.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leldBankCMS.Properties.NullText = My.Resources.STRING45
        Me.leldBankCMS.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.leldBankCMS.Size = New System.Drawing.Size(161, 18)
        Me.leldBankCMS.StyleController = Me.stcTextcontroller
        Me.leldBankCMS.TabIndex = 3
        '
        'LabelControl15
        '
        Me.LabelControl15.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl15.Appearance.Options.UseFont = True
        Me.LabelControl15.Location = New System.Drawing.Point(8, 51)
        Me.LabelControl15.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl15.Name = My.Resources.STRING163
        Me.LabelControl15.Size = New System.Drawing.Size(68, 11)
        Me.LabelControl15.StyleController = Me.stcLabelcontroller
        Me.LabelControl15.TabIndex = 25
        Me.LabelControl15.Text = My.Resources.STRING164
        '
        'leldbankpoaflag
        '
        Me.leldbankpoaflag.Location = New System.Drawing.Point(586, 50)
        Me.leldbankpoaflag.Margin = New System.Windows.Forms.Padding(2)
        Me.leldbankpoaflag.MenuManager = Me.BrMainMenu
        Me.leldbankpoaflag.Name = My.Resources.STRING165
        Me.leldbankpoaflag.Properties.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leldbankpoaflag.Properties.Appearance.Options.UseFont = True
        Me.leldbankpoaflag.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leldbankpoaflag.Properties.NullText = My.Resources.STRING45
        Me.leldbankpoaflag.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.leldbankpoaflag.Size = New System.Drawing.Size(46, 18)
        Me.leldbankpoaflag.StyleController = Me.stcTextcontroller
        Me.leldbankpoaflag.TabIndex = 6
        '
        'leldbankactype
        '
        Me.leldbankactype.Location = New System.Drawing.Point(490, 27)
        Me.leldbankactype.Margin = New System.Windows.Forms.Padding(2)
        Me.leldbankactype.MenuManager = Me.BrMainMenu
        Me.leldbankactype.Name = My.Resources.STRING166
        Me.leldbankactype.Properties.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leldbankactype.Properties.Appearance.Options.UseFont = True
        Me.leldbankactype.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leldbankactype.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo(My.Resources.STRING167, My.Resources.STRING167)})
        Me.leldbankactype.Properties.DisplayMember = My.Resources.STRING167
        Me.leldbankactype.Properties.NullText = My.Resources.STRING45
        Me.leldbankactype.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.leldbankactype.Properties.ValueMember = My.Resources.STRING167
        Me.leldbankactype.Size = New System.Drawing.Size(142, 18)
        Me.leldbankactype.StyleController = Me.stcTextcontroller
        Me.leldbankactype.TabIndex = 2
        '
        'ctxtldbrcode
        '
        Me.ctxtldbrcode.Location = New System.Drawing.Point(491, 51)
        Me.ctxtldbrcode.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtldbrcode.Name = My.Resources.STRING168
        Me.ctxtldbrcode.Properties.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtldbrcode.Properties.Appearance.Options.UseFont = True
        Me.ctxtldbrcode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtldbrcode.Properties.MaxLength = 7
        Me.ctxtldbrcode.Size = New System.Drawing.Size(53, 18)
        Me.ctxtldbrcode.StyleController = Me.stcTextcontroller
        Me.ctxtldbrcode.TabIndex = 5
        '
        'LabelControl16
        '
        Me.LabelControl16.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl16.Appearance.Options.UseFont = True
        Me.LabelControl16.Location = New System.Drawing.Point(451, 51)
        Me.LabelControl16.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl16.Name = My.Resources.STRING169
        Me.LabelControl16.Size = New System.Drawing.Size(27, 11)
        Me.LabelControl16.StyleController = Me.stcLabelcontroller
        Me.LabelControl16.TabIndex = 19
        Me.LabelControl16.Text = My.Resources.STRING170
        '
        'LabelControl18
        '
        Me.LabelControl18.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl18.Appearance.Options.UseFont = True
        Me.LabelControl18.Location = New System.Drawing.Point(551, 54)
        Me.LabelControl18.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl18.Name = My.Resources.STRING171
        Me.LabelControl18.Size = New System.Drawing.Size(22, 11)
        Me.LabelControl18.StyleController = Me.stcLabelcontroller
        Me.LabelControl18.TabIndex = 14
        Me.LabelControl18.Text = My.Resources.STRING172
        '
        'ctxtldbankmicr
        '
        Me.ctxtldbankmicr.Location = New System.Drawing.Point(309, 51)
        Me.ctxtldbankmicr.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtldbankmicr.Name = My.Resources.STRING173
        Me.ctxtldbankmicr.Properties.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtldbankmicr.Properties.Appearance.Options.UseFont = True
        Me.ctxtldbankmicr.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtldbankmicr.Properties.MaxLength = 9
        Me.ctxtldbankmicr.Properties.Tag = My.Resources.STRING174
        Me.ctxtldbankmicr.Size = New System.Drawing.Size(133, 18)
        Me.ctxtldbankmicr.StyleController = Me.stcTextcontroller
        Me.ctxtldbankmicr.TabIndex = 4
        '
        'LabelControl19
        '
        Me.LabelControl19.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl19.Appearance.Options.UseFont = True
        Me.LabelControl19.Location = New System.Drawing.Point(262, 51)
        Me.LabelControl19.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl19.Name = My.Resources.STRING175
        Me.LabelControl19.Size = New System.Drawing.Size(26, 11)
        Me.LabelControl19.StyleController = Me.stcLabelcontroller
        Me.LabelControl19.TabIndex = 12
        Me.LabelControl19.Text = My.Resources.STRING176
        '
        'ctxtldbankacno
        '
        Me.ctxtldbankacno.Location = New System.Drawing.Point(309, 27)
        Me.ctxtldbankacno.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtldbankacno.Name = My.Resources.STRING177
        Me.ctxtldbankacno.Properties.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtldbankacno.Properties.Appearance.Options.UseFont = True
        Me.ctxtldbankacno.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtldbankacno.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.ctxtldbankacno.Properties.MaxLength = 25
        Me.ctxtldbankacno.Properties.Tag = My.Resources.STRING56
        Me.ctxtldbankacno.Size = New System.Drawing.Size(133, 18)
        Me.ctxtldbankacno.StyleController = Me.stcTextcontroller
        Me.ctxtldbankacno.TabIndex = 1
        '
        'LabelControl20
        '
        Me.LabelControl20.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl20.Appearance.Options.UseFont = True
        Me.LabelControl20.Location = New System.Drawing.Point(262, 27)
        Me.LabelControl20.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl20.Name = My.Resources.STRING178
        Me.LabelControl20.Size = New System.Drawing.Size(42, 11)
        Me.LabelControl20.StyleController = Me.stcLabelcontroller
        Me.LabelControl20.TabIndex = 10
        Me.LabelControl20.Text = My.Resources.STRING179
        '
        'leldBankName
        '
        Me.leldBankName.Location = New System.Drawing.Point(91, 27)
        Me.leldBankName.Margin = New System.Windows.Forms.Padding(2)
        Me.leldBankName.MenuManager = Me.BrMainMenu
        Me.leldBankName.Name = My.Resources.STRING180
        Me.leldBankName.Properties.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leldBankName.Properties.Appearance.Options.UseFont = True
        Me.leldBankName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leldBankName.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo(My.Resources.STRING181, My.Resources.STRING181)})
        Me.leldBankName.Properties.DisplayMember = My.Resources.STRING181
        Me.leldBankName.Properties.NullText = My.Resources.STRING45
        Me.leldBankName.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.leldBankName.Properties.ValueMember = My.Resources.STRING181
        Me.leldBankName.Size = New System.Drawing.Size(161, 18)
        Me.leldBankName.StyleController = Me.stcTextcontroller
        Me.leldBankName.TabIndex = 0
        '
        'LabelControl21
        '
        Me.LabelControl21.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl21.Appearance.Options.UseFont = True
        Me.LabelControl21.Location = New System.Drawing.Point(8, 27)
        Me.LabelControl21.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl21.Name = My.Resources.STRING182
        Me.LabelControl21.Size = New System.Drawing.Size(57, 11)
        Me.LabelControl21.StyleController = Me.stcLabelcontroller
        Me.LabelControl21.TabIndex = 6
        Me.LabelControl21.Text = My.Resources.STRING183
        '
        'LabelControl25
        '
        Me.LabelControl25.Appearance.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl25.Appearance.Options.UseFont = True
        Me.LabelControl25.Location = New System.Drawing.Point(451, 27)
        Me.LabelControl25.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl25.Name = My.Resources.STRING184
        Me.LabelControl25.Size = New System.Drawing.Size(24, 11)
        Me.LabelControl25.StyleController = Me.stcLabelcontroller
        Me.LabelControl25.TabIndex = 4
        Me.LabelControl25.Text = My.Resources.STRING185
        '
        'GroupControl13
        '
        Me.GroupControl13.AppearanceCaption.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl13.AppearanceCaption.Options.UseFont = True
        Me.GroupControl13.Controls.Add(Me.GroupControl22)
        Me.GroupControl13.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupControl13.Location = New System.Drawing.Point(0, 481)
        Me.GroupControl13.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupControl13.Name = My.Resources.STRING186
        Me.GroupControl13.ShowCaption = False
        Me.GroupControl13.Size = New System.Drawing.Size(658, 25)
        Me.GroupControl13.TabIndex = 290
        Me.GroupControl13.Text = My.Resources.STRING0
        '
        'GroupControl22
        '
        Me.GroupControl22.AppearanceCaption.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl22.AppearanceCaption.Options.UseFont = True
        Me.GroupControl22.Controls.Add(Me.DnFillDisplay)
        Me.GroupControl22.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupControl22.Location = New System.Drawing.Point(502, 2)
        Me.GroupControl22.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupControl22.Name = My.Resources.STRING187
        Me.GroupControl22.ShowCaption = False
        Me.GroupControl22.Size = New System.Drawing.Size(154, 21)
        Me.GroupControl22.TabIndex = 20
        Me.GroupControl22.Text = My.Resources.STRING0
        '
        'DnFillDisplay
        '
        Me.DnFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.DnFillDisplay.Appearance.Options.UseBackColor = True
        Me.DnFillDisplay.Buttons.Append.Visible = False
        Me.DnFillDisplay.Buttons.CancelEdit.Visible = False
        Me.DnFillDisplay.Buttons.EndEdit.Visible = False
        Me.DnFillDisplay.Buttons.NextPage.Visible = False
        Me.DnFillDisplay.Buttons.PrevPage.Visible = False
        Me.DnFillDisplay.Buttons.Remove.Visible = False
        Me.DnFillDisplay.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DnFillDisplay.Location = New System.Drawing.Point(2, 2)
        Me.DnFillDisplay.Margin = New System.Windows.Forms.Padding(2)
        Me.DnFillDisplay.Name = My.Resources.STRING188
        Me.DnFillDisplay.Size = New System.Drawing.Size(150, 19)
        Me.DnFillDisplay.StyleController = Me.stcTextcontroller
        Me.DnFillDisplay.TabIndex = 0
        Me.DnFillDisplay.Text = My.Resources.STRING189
        Me.DnFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.End
        Me.DnFillDisplay.TextStringFormat = My.Resources.STRING190
        '
        'Imagecollection
        '
        Me.Imagecollection.ImageStream = CType(resources.GetObject("Imagecollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.Imagecollection.Images.SetKeyName(0, My.Resources.STRING191)
        Me.Imagecollection.Images.SetKeyName(1, My.Resources.STRING192)
        Me.Imagecollection.Images.SetKeyName(2, My.Resources.STRING193)
        Me.Imagecollection.Images.SetKeyName(3, My.Resources.STRING194)
        Me.Imagecollection.Images.SetKeyName(4, My.Resources.STRING199)
        Me.Imagecollection.Images.SetKeyName(5, My.Resources.STRING195)
        Me.Imagecollection.Images.SetKeyName(6, My.Resources.STRING196)
        Me.Imagecollection.Images.SetKeyName(7, My.Resources.STRING200)
        '
        'frmSetupAccounts
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 11.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(658, 506)
        Me.Controls.Add(Me.GroupControl13)
        Me.Controls.Add(Me.TabMain)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Font = New System.Drawing.Font(My.Resources.STRING12, 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(792, 612)
        Me.MinimumSize = New System.Drawing.Size(598, 486)
        Me.Name = My.Resources.STRING197
        Me.Text = My.Resources.STRING198
        CType(Me.stcTextcontroller, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stcLabelcontroller, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BrMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TabMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabMain.ResumeLayout(False)
        Me.tbpagBasicDetails.ResumeLayout(False)
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.leCountry.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leGSTType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtgstnumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtTelNo3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtTelNo2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPAN.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtOracleCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtReferredby.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtEmailID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPager.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtFax.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtMobileNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtTelNo1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtISDSTD.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leState.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPinCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAddress3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAddress2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAddress1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAcPrefix.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl1.ResumeLayout(False)
        Me.GroupControl1.PerformLayout()
        CType(Me.ctxtFirmnumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ccboFirmnumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl3.ResumeLayout(False)
        CType(Me.GroupControl4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl4.ResumeLayout(False)
        CType(Me.grConFirmDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvwFirmDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkRestrict.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leAccountType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAcCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtcChequeName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAcName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbpagBankDetails.ResumeLayout(False)
        CType(Me.PanelControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl2.ResumeLayout(False)
        CType(Me.GroupControl3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl3.ResumeLayout(False)
        CType(Me.grConldbankdetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwldbankdetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpLDDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLDDetails.ResumeLayout(False)
        Me.grpLDDetails.PerformLayout()
        CType(Me.leSourceBank.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leldBankCMS.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leldbankpoaflag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leldbankactype.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtldbrcode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtldbankmicr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtldbankacno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leldBankName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GroupControl13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl13.ResumeLayout(False)
        CType(Me.GroupControl22, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl22.ResumeLayout(False)
        CType(Me.Imagecollection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
