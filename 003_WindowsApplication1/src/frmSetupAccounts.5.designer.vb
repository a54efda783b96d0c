Imports DevExpress.Data
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.Utils.Drawing
Imports DevExpress.XtraEditors
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Repository
Imports DevExpress.XtraEditors.Controls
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
        Me.stcTextcontroller.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextcontroller.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stcTextcontroller.Appearance.Options.UseBackColor = True
        Me.stcTextcontroller.Appearance.Options.UseFont = True
        Me.stcTextcontroller.Appearance.Options.UseForeColor = True
        Me.stcTextcontroller.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stcTextcontroller.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextcontroller.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stcTextcontroller.AppearanceDisabled.Options.UseBackColor = True
        Me.stcTextcontroller.AppearanceDisabled.Options.UseFont = True
        Me.stcTextcontroller.AppearanceDisabled.Options.UseForeColor = True
        Me.stcTextcontroller.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.stcTextcontroller.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextcontroller.AppearanceDropDown.Options.UseBackColor = True
        Me.stcTextcontroller.AppearanceDropDown.Options.UseFont = True
        Me.stcTextcontroller.AppearanceDropDownHeader.BackColor = System.Drawing.Color.White
        Me.stcTextcontroller.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextcontroller.AppearanceDropDownHeader.Options.UseBackColor = True
        Me.stcTextcontroller.AppearanceDropDownHeader.Options.UseFont = True
        Me.stcTextcontroller.AppearanceFocused.BackColor = System.Drawing.Color.Gold
        Me.stcTextcontroller.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextcontroller.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stcTextcontroller.AppearanceFocused.Options.UseBackColor = True
        Me.stcTextcontroller.AppearanceFocused.Options.UseFont = True
        Me.stcTextcontroller.AppearanceFocused.Options.UseForeColor = True
        Me.stcTextcontroller.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.stcTextcontroller.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcTextcontroller.AppearanceReadOnly.ForeColor = System.Drawing.Color.Black
        Me.stcTextcontroller.AppearanceReadOnly.Options.UseBackColor = True
        Me.stcTextcontroller.AppearanceReadOnly.Options.UseFont = True
        Me.stcTextcontroller.AppearanceReadOnly.Options.UseForeColor = True
        '
        'stcLabelcontroller
        '
        Me.stcLabelcontroller.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelcontroller.Appearance.Options.UseFont = True
        Me.stcLabelcontroller.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelcontroller.AppearanceDisabled.Options.UseFont = True
        Me.stcLabelcontroller.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelcontroller.AppearanceDropDown.Options.UseFont = True
        Me.stcLabelcontroller.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelcontroller.AppearanceDropDownHeader.Options.UseFont = True
        Me.stcLabelcontroller.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stcLabelcontroller.AppearanceFocused.Options.UseFont = True
        Me.stcLabelcontroller.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.brToolBar.BarAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.brToolBar.BarAppearance.Normal.Options.UseFont = True
        Me.brToolBar.BarName = "Tools"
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
        Me.brToolBar.Text = "Tools"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlTop.Size = New System.Drawing.Size(658, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 506)
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(658, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 477)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(658, 29)
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 477)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "add_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(1, "edit_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "delete_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(3, "saveall_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("refresh_16x16.png", "images/actions/refresh_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/refresh_16x16.png"), 4)
        Me.ImageCollectionNew.Images.SetKeyName(4, "refresh_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(5, "findcustomers_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("print_16x16.png", "images/print/print_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/print/print_16x16.png"), 6)
        Me.ImageCollectionNew.Images.SetKeyName(6, "print_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(7, "sendxls_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(8, "cancel_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(9, "viewonweb_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("publish_16x16.png", "images/miscellaneous/publish_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/miscellaneous/publish_16x16.png"), 10)
        Me.ImageCollectionNew.Images.SetKeyName(10, "publish_16x16.png")
        '
        'TabMain
        '
        Me.TabMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabMain.Location = New System.Drawing.Point(0, 29)
        Me.TabMain.Name = "TabMain"
        Me.TabMain.SelectedTabPage = Me.tbpagBasicDetails
        Me.TabMain.Size = New System.Drawing.Size(658, 477)
        Me.TabMain.TabIndex = 12
        Me.TabMain.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.tbpagBasicDetails, Me.tbpagBankDetails})
        '
        'tbpagBasicDetails
        '
        Me.tbpagBasicDetails.Appearance.Header.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbpagBasicDetails.Appearance.Header.Options.UseFont = True
        Me.tbpagBasicDetails.Appearance.HeaderActive.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbpagBasicDetails.Appearance.HeaderActive.Options.UseFont = True
        Me.tbpagBasicDetails.Appearance.HeaderDisabled.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbpagBasicDetails.Appearance.HeaderDisabled.Options.UseFont = True
        Me.tbpagBasicDetails.Appearance.HeaderHotTracked.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbpagBasicDetails.Appearance.HeaderHotTracked.Options.UseFont = True
        Me.tbpagBasicDetails.Appearance.PageClient.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbpagBasicDetails.Appearance.PageClient.Options.UseFont = True
        Me.tbpagBasicDetails.Controls.Add(Me.PanelControl1)
        Me.tbpagBasicDetails.Name = "tbpagBasicDetails"
        Me.tbpagBasicDetails.Size = New System.Drawing.Size(652, 447)
        Me.tbpagBasicDetails.Text = "Ba&sic Details"
        '
        'PanelControl1
        '
        Me.PanelControl1.Controls.Add(Me.GroupControl2)
        Me.PanelControl1.Controls.Add(Me.GroupControl1)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(652, 447)
        Me.PanelControl1.TabIndex = 0
        '
        'GroupControl2
        '
        Me.GroupControl2.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl2.Appearance.Options.UseFont = True
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(648, 289)
        Me.GroupControl2.TabIndex = 1
        Me.GroupControl2.Text = "Other Details"
        '
        'leCountry
        '
        Me.leCountry.Location = New System.Drawing.Point(368, 135)
        Me.leCountry.MenuManager = Me.BrMainMenu
        Me.leCountry.Name = "leCountry"
        Me.leCountry.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leCountry.Properties.NullText = ""
        Me.leCountry.Size = New System.Drawing.Size(263, 20)
        Me.leCountry.StyleController = Me.stcTextcontroller
        Me.leCountry.TabIndex = 336
        '
        'leGSTType
        '
        Me.leGSTType.Location = New System.Drawing.Point(446, 246)
        Me.leGSTType.MenuManager = Me.BrMainMenu
        Me.leGSTType.Name = "leGSTType"
        Me.leGSTType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leGSTType.Properties.NullText = ""
        Me.leGSTType.Size = New System.Drawing.Size(183, 20)
        Me.leGSTType.StyleController = Me.stcTextcontroller
        Me.leGSTType.TabIndex = 335
        '
        'LabelControl24
        '
        Me.LabelControl24.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl24.Location = New System.Drawing.Point(368, 249)
        Me.LabelControl24.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl24.Name = "LabelControl24"
        Me.LabelControl24.Size = New System.Drawing.Size(49, 14)
        Me.LabelControl24.StyleController = Me.stcLabelcontroller
        Me.LabelControl24.TabIndex = 334
        Me.LabelControl24.Text = "GST Type"
        '
        'ctxtgstnumber
        '
        Me.ctxtgstnumber.Enabled = False
        Me.ctxtgstnumber.Location = New System.Drawing.Point(112, 246)
        Me.ctxtgstnumber.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtgstnumber.Name = "ctxtgstnumber"
        Me.ctxtgstnumber.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtgstnumber.Properties.MaxLength = 15
        Me.ctxtgstnumber.Size = New System.Drawing.Size(242, 20)
        Me.ctxtgstnumber.StyleController = Me.stcTextcontroller
        Me.ctxtgstnumber.TabIndex = 333
        Me.ctxtgstnumber.Tag = "1029"
        '
        'LabelControl17
        '
        Me.LabelControl17.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl17.Location = New System.Drawing.Point(9, 247)
        Me.LabelControl17.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl17.Name = "LabelControl17"
        Me.LabelControl17.Size = New System.Drawing.Size(64, 14)
        Me.LabelControl17.StyleController = Me.stcLabelcontroller
        Me.LabelControl17.TabIndex = 72
        Me.LabelControl17.Text = "GST Number"
        '
        'ctxtTelNo3
        '
        Me.ctxtTelNo3.Location = New System.Drawing.Point(477, 158)
        Me.ctxtTelNo3.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtTelNo3.Name = "ctxtTelNo3"
        Me.ctxtTelNo3.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtTelNo3.Properties.Appearance.Options.UseFont = True
        Me.ctxtTelNo3.Properties.AutoHeight = False
        Me.ctxtTelNo3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtTelNo3.Properties.MaxLength = 18
        Me.ctxtTelNo3.Properties.Tag = "=-!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.ctxtTelNo3.Size = New System.Drawing.Size(153, 19)
        Me.ctxtTelNo3.StyleController = Me.stcTextcontroller
        Me.ctxtTelNo3.TabIndex = 11
        Me.ctxtTelNo3.Tag = "!@#$%^&*+\~`<>?/':;,{}[]"""".ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        '
        'ctxtTelNo2
        '
        Me.ctxtTelNo2.Location = New System.Drawing.Point(387, 158)
        Me.ctxtTelNo2.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtTelNo2.Name = "ctxtTelNo2"
        Me.ctxtTelNo2.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtTelNo2.Properties.Appearance.Options.UseFont = True
        Me.ctxtTelNo2.Properties.AutoHeight = False
        Me.ctxtTelNo2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtTelNo2.Properties.MaxLength = 18
        Me.ctxtTelNo2.Properties.Tag = "=-!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.ctxtTelNo2.Size = New System.Drawing.Size(88, 19)
        Me.ctxtTelNo2.StyleController = Me.stcTextcontroller
        Me.ctxtTelNo2.TabIndex = 10
        Me.ctxtTelNo2.Tag = "!@#$%^&*+\~`<>?/':;,{}[]"""".ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        '
        'ctxtPAN
        '
        Me.ctxtPAN.Location = New System.Drawing.Point(368, 201)
        Me.ctxtPAN.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtPAN.Name = "ctxtPAN"
        Me.ctxtPAN.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtPAN.Properties.Appearance.Options.UseFont = True
        Me.ctxtPAN.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtPAN.Properties.MaxLength = 10
        Me.ctxtPAN.Properties.Tag = "!@#$%^*+~`<>?':;{}[],."
        Me.ctxtPAN.Size = New System.Drawing.Size(262, 20)
        Me.ctxtPAN.StyleController = Me.stcTextcontroller
        Me.ctxtPAN.TabIndex = 16
        '
        'LabelControl13
        '
        Me.LabelControl13.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl13.Location = New System.Drawing.Point(238, 203)
        Me.LabelControl13.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(87, 14)
        Me.LabelControl13.StyleController = Me.stcLabelcontroller
        Me.LabelControl13.TabIndex = 70
        Me.LabelControl13.Text = "P.A.N. / G.I.R. No."
        '
        'ctxtOracleCode
        '
        Me.ctxtOracleCode.Location = New System.Drawing.Point(368, 223)
        Me.ctxtOracleCode.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtOracleCode.Name = "ctxtOracleCode"
        Me.ctxtOracleCode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtOracleCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtOracleCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtOracleCode.Properties.MaxLength = 10
        Me.ctxtOracleCode.Properties.Tag = "=-!@#$%^&*()+\~`<>?/':;{}[],.|"
        Me.ctxtOracleCode.Size = New System.Drawing.Size(262, 20)
        Me.ctxtOracleCode.StyleController = Me.stcTextcontroller
        Me.ctxtOracleCode.TabIndex = 18
        '
        'LabelControl12
        '
        Me.LabelControl12.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl12.Location = New System.Drawing.Point(238, 223)
        Me.LabelControl12.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(120, 14)
        Me.LabelControl12.StyleController = Me.stcLabelcontroller
        Me.LabelControl12.TabIndex = 67
        Me.LabelControl12.Text = "Oracle E-Financial Code"
        '
        'ctxtReferredby
        '
        Me.ctxtReferredby.Location = New System.Drawing.Point(112, 223)
        Me.ctxtReferredby.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtReferredby.Name = "ctxtReferredby"
        Me.ctxtReferredby.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtReferredby.Properties.Appearance.Options.UseFont = True
        Me.ctxtReferredby.Properties.AutoHeight = False
        Me.ctxtReferredby.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtReferredby.Properties.MaxLength = 30
        Me.ctxtReferredby.Properties.Tag = "!@#$%^*+~`<>?':;{}[]1234567890"
        Me.ctxtReferredby.Size = New System.Drawing.Size(119, 19)
        Me.ctxtReferredby.StyleController = Me.stcTextcontroller
        Me.ctxtReferredby.TabIndex = 17
        Me.ctxtReferredby.Tag = "!@#$%^*+~`<>?':;{}[]1234567890"
        '
        'LabelControl27
        '
        Me.LabelControl27.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl27.Location = New System.Drawing.Point(9, 224)
        Me.LabelControl27.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl27.Name = "LabelControl27"
        Me.LabelControl27.Size = New System.Drawing.Size(56, 14)
        Me.LabelControl27.StyleController = Me.stcLabelcontroller
        Me.LabelControl27.TabIndex = 65
        Me.LabelControl27.Text = "Referred by"
        '
        'ctxtEmailID
        '
        Me.ctxtEmailID.Location = New System.Drawing.Point(112, 202)
        Me.ctxtEmailID.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtEmailID.Name = "ctxtEmailID"
        Me.ctxtEmailID.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtEmailID.Properties.Appearance.Options.UseFont = True
        Me.ctxtEmailID.Properties.AutoHeight = False
        Me.ctxtEmailID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.ctxtEmailID.Properties.MaxLength = 250
        Me.ctxtEmailID.Properties.Tag = "!#$%^&*()+~`<>?/':;,{}[]""""|-="
        Me.ctxtEmailID.Size = New System.Drawing.Size(119, 19)
        Me.ctxtEmailID.StyleController = Me.stcTextcontroller
        Me.ctxtEmailID.TabIndex = 15
        Me.ctxtEmailID.Tag = "!#$%^&*()+~`<>?/':;,{}[]""""""""|-="
        '
        'LabelControl41
        '
        Me.LabelControl41.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl41.Location = New System.Drawing.Point(9, 203)
        Me.LabelControl41.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl41.Name = "LabelControl41"
        Me.LabelControl41.Size = New System.Drawing.Size(41, 14)
        Me.LabelControl41.StyleController = Me.stcLabelcontroller
        Me.LabelControl41.TabIndex = 64
        Me.LabelControl41.Text = "Email ID"
        '
        'ctxtPager
        '
        Me.ctxtPager.Location = New System.Drawing.Point(446, 180)
        Me.ctxtPager.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtPager.Name = "ctxtPager"
        Me.ctxtPager.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtPager.Properties.Appearance.Options.UseFont = True
        Me.ctxtPager.Properties.AutoHeight = False
        Me.ctxtPager.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtPager.Properties.MaxLength = 12
        Me.ctxtPager.Properties.Tag = "=-!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.ctxtPager.Size = New System.Drawing.Size(185, 19)
        Me.ctxtPager.StyleController = Me.stcTextcontroller
        Me.ctxtPager.TabIndex = 14
        Me.ctxtPager.Tag = "!@#$%^&*+\~`<>?/':;,{}[]"""".ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        '
        'LabelControl11
        '
        Me.LabelControl11.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl11.Location = New System.Drawing.Point(390, 181)
        Me.LabelControl11.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(46, 14)
        Me.LabelControl11.StyleController = Me.stcLabelcontroller
        Me.LabelControl11.TabIndex = 61
        Me.LabelControl11.Text = "Pager No."
        '
        'ctxtFax
        '
        Me.ctxtFax.Location = New System.Drawing.Point(112, 181)
        Me.ctxtFax.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtFax.Name = "ctxtFax"
        Me.ctxtFax.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtFax.Properties.Appearance.Options.UseFont = True
        Me.ctxtFax.Properties.AutoHeight = False
        Me.ctxtFax.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtFax.Properties.MaxLength = 15
        Me.ctxtFax.Properties.Tag = "=-!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.ctxtFax.Size = New System.Drawing.Size(119, 19)
        Me.ctxtFax.StyleController = Me.stcTextcontroller
        Me.ctxtFax.TabIndex = 12
        Me.ctxtFax.Tag = "!@#$%^&*()+\~`<>?/':;,{}[]"""".ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        '
        'LabelControl29
        '
        Me.LabelControl29.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl29.Location = New System.Drawing.Point(9, 180)
        Me.LabelControl29.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl29.Name = "LabelControl29"
        Me.LabelControl29.Size = New System.Drawing.Size(18, 14)
        Me.LabelControl29.StyleController = Me.stcLabelcontroller
        Me.LabelControl29.TabIndex = 59
        Me.LabelControl29.Text = "Fax"
        '
        'ctxtMobileNo
        '
        Me.ctxtMobileNo.Location = New System.Drawing.Point(297, 180)
        Me.ctxtMobileNo.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtMobileNo.Name = "ctxtMobileNo"
        Me.ctxtMobileNo.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtMobileNo.Properties.Appearance.Options.UseFont = True
        Me.ctxtMobileNo.Properties.AutoHeight = False
        Me.ctxtMobileNo.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtMobileNo.Properties.MaxLength = 10
        Me.ctxtMobileNo.Properties.Tag = "=-!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.ctxtMobileNo.Size = New System.Drawing.Size(88, 19)
        Me.ctxtMobileNo.StyleController = Me.stcTextcontroller
        Me.ctxtMobileNo.TabIndex = 13
        Me.ctxtMobileNo.Tag = "!@#$%^*+~`<>?':;{}[]1234567890"
        '
        'LabelControl23
        '
        Me.LabelControl23.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl23.Location = New System.Drawing.Point(238, 181)
        Me.LabelControl23.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl23.Name = "LabelControl23"
        Me.LabelControl23.Size = New System.Drawing.Size(52, 14)
        Me.LabelControl23.StyleController = Me.stcLabelcontroller
        Me.LabelControl23.TabIndex = 57
        Me.LabelControl23.Text = "Mobile No."
        '
        'ctxtTelNo1
        '
        Me.ctxtTelNo1.Location = New System.Drawing.Point(297, 158)
        Me.ctxtTelNo1.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtTelNo1.Name = "ctxtTelNo1"
        Me.ctxtTelNo1.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtTelNo1.Properties.Appearance.Options.UseFont = True
        Me.ctxtTelNo1.Properties.AutoHeight = False
        Me.ctxtTelNo1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtTelNo1.Properties.MaxLength = 18
        Me.ctxtTelNo1.Properties.Tag = "=-!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.ctxtTelNo1.Size = New System.Drawing.Size(88, 19)
        Me.ctxtTelNo1.StyleController = Me.stcTextcontroller
        Me.ctxtTelNo1.TabIndex = 9
        Me.ctxtTelNo1.Tag = "!@#$%^&*+\~`<>?/':;,{}[]"""".ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        '
        'LabelControl22
        '
        Me.LabelControl22.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl22.Location = New System.Drawing.Point(238, 159)
        Me.LabelControl22.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl22.Name = "LabelControl22"
        Me.LabelControl22.Size = New System.Drawing.Size(54, 14)
        Me.LabelControl22.StyleController = Me.stcLabelcontroller
        Me.LabelControl22.TabIndex = 56
        Me.LabelControl22.Text = "Telephone"
        '
        'ctxtISDSTD
        '
        Me.ctxtISDSTD.Location = New System.Drawing.Point(112, 159)
        Me.ctxtISDSTD.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtISDSTD.Name = "ctxtISDSTD"
        Me.ctxtISDSTD.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtISDSTD.Properties.Appearance.Options.UseFont = True
        Me.ctxtISDSTD.Properties.AutoHeight = False
        Me.ctxtISDSTD.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtISDSTD.Properties.MaxLength = 10
        Me.ctxtISDSTD.Size = New System.Drawing.Size(119, 19)
        Me.ctxtISDSTD.StyleController = Me.stcTextcontroller
        Me.ctxtISDSTD.TabIndex = 8
        Me.ctxtISDSTD.Tag = "!@#$%^&*()+\~`<>?/':;,{}[]"""".ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        '
        'LabelControl14
        '
        Me.LabelControl14.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl14.Location = New System.Drawing.Point(9, 159)
        Me.LabelControl14.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl14.Name = "LabelControl14"
        Me.LabelControl14.Size = New System.Drawing.Size(63, 14)
        Me.LabelControl14.StyleController = Me.stcLabelcontroller
        Me.LabelControl14.TabIndex = 55
        Me.LabelControl14.Text = "ISD-STD No."
        '
        'leState
        '
        Me.leState.Location = New System.Drawing.Point(112, 135)
        Me.leState.Margin = New System.Windows.Forms.Padding(2)
        Me.leState.MenuManager = Me.BrMainMenu
        Me.leState.Name = "leState"
        Me.leState.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leState.Properties.Appearance.Options.UseFont = True
        Me.leState.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leState.Properties.NullText = ""
        Me.leState.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.leState.Size = New System.Drawing.Size(185, 20)
        Me.leState.StyleController = Me.stcTextcontroller
        Me.leState.TabIndex = 6
        '
        'ctxtPinCode
        '
        Me.ctxtPinCode.Location = New System.Drawing.Point(368, 113)
        Me.ctxtPinCode.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtPinCode.Name = "ctxtPinCode"
        Me.ctxtPinCode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtPinCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtPinCode.Properties.AutoHeight = False
        Me.ctxtPinCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtPinCode.Properties.MaxLength = 6
        Me.ctxtPinCode.Properties.Tag = "=-!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.ctxtPinCode.Size = New System.Drawing.Size(262, 19)
        Me.ctxtPinCode.StyleController = Me.stcTextcontroller
        Me.ctxtPinCode.TabIndex = 5
        Me.ctxtPinCode.Tag = "!@#$%^&*()+\~`<>?/':;,{}[]"""".ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        '
        'ctxtCity
        '
        Me.ctxtCity.Location = New System.Drawing.Point(112, 113)
        Me.ctxtCity.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtCity.Name = "ctxtCity"
        Me.ctxtCity.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtCity.Properties.Appearance.Options.UseFont = True
        Me.ctxtCity.Properties.AutoHeight = False
        Me.ctxtCity.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCity.Properties.MaxLength = 20
        Me.ctxtCity.Properties.Tag = "!@#$%^*+~`<>?':;{}[]1234567890"
        Me.ctxtCity.Size = New System.Drawing.Size(185, 19)
        Me.ctxtCity.StyleController = Me.stcTextcontroller
        Me.ctxtCity.TabIndex = 4
        Me.ctxtCity.Tag = "!@#$%^*+~`<>?':;{}[],.1234567890"
        '
        'LabelControl7
        '
        Me.LabelControl7.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl7.Location = New System.Drawing.Point(313, 137)
        Me.LabelControl7.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(40, 14)
        Me.LabelControl7.StyleController = Me.stcLabelcontroller
        Me.LabelControl7.TabIndex = 18
        Me.LabelControl7.Text = "Country"
        '
        'LabelControl8
        '
        Me.LabelControl8.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl8.Location = New System.Drawing.Point(313, 114)
        Me.LabelControl8.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(44, 14)
        Me.LabelControl8.StyleController = Me.stcLabelcontroller
        Me.LabelControl8.TabIndex = 17
        Me.LabelControl8.Text = "Pin Code"
        '
        'LabelControl9
        '
        Me.LabelControl9.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl9.Location = New System.Drawing.Point(9, 113)
        Me.LabelControl9.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl9.Name = "LabelControl9"
        Me.LabelControl9.Size = New System.Drawing.Size(19, 14)
        Me.LabelControl9.StyleController = Me.stcLabelcontroller
        Me.LabelControl9.TabIndex = 16
        Me.LabelControl9.Text = "City"
        '
        'LabelControl10
        '
        Me.LabelControl10.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl10.Location = New System.Drawing.Point(9, 135)
        Me.LabelControl10.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl10.Name = "LabelControl10"
        Me.LabelControl10.Size = New System.Drawing.Size(27, 14)
        Me.LabelControl10.StyleController = Me.stcLabelcontroller
        Me.LabelControl10.TabIndex = 14
        Me.LabelControl10.Text = "State"
        '
        'ctxtAddress3
        '
        Me.ctxtAddress3.Location = New System.Drawing.Point(112, 91)
        Me.ctxtAddress3.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtAddress3.Name = "ctxtAddress3"
        Me.ctxtAddress3.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAddress3.Properties.Appearance.Options.UseFont = True
        Me.ctxtAddress3.Properties.AutoHeight = False
        Me.ctxtAddress3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAddress3.Properties.MaxLength = 45
        Me.ctxtAddress3.Properties.Tag = "!@#$%^*+~`<>?':;{}[],"
        Me.ctxtAddress3.Size = New System.Drawing.Size(517, 19)
        Me.ctxtAddress3.StyleController = Me.stcTextcontroller
        Me.ctxtAddress3.TabIndex = 3
        Me.ctxtAddress3.Tag = "!@#$%^*+~`<>?':;{}[],""""1234567890"
        '
        'ctxtAddress2
        '
        Me.ctxtAddress2.Location = New System.Drawing.Point(112, 70)
        Me.ctxtAddress2.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtAddress2.Name = "ctxtAddress2"
        Me.ctxtAddress2.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAddress2.Properties.Appearance.Options.UseFont = True
        Me.ctxtAddress2.Properties.AutoHeight = False
        Me.ctxtAddress2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAddress2.Properties.MaxLength = 45
        Me.ctxtAddress2.Properties.Tag = "!@#$%^*+~`<>?':;{}[],"
        Me.ctxtAddress2.Size = New System.Drawing.Size(517, 19)
        Me.ctxtAddress2.StyleController = Me.stcTextcontroller
        Me.ctxtAddress2.TabIndex = 2
        Me.ctxtAddress2.Tag = "!@#$%^*+~`<>?':;{}[],""""1234567890"
        '
        'ctxtAddress1
        '
        Me.ctxtAddress1.Location = New System.Drawing.Point(112, 48)
        Me.ctxtAddress1.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtAddress1.Name = "ctxtAddress1"
        Me.ctxtAddress1.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.ctxtAddress1.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAddress1.Properties.Appearance.Options.UseFont = True
        Me.ctxtAddress1.Properties.AutoHeight = False
        Me.ctxtAddress1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAddress1.Properties.EditFormat.FormatString = "d"
        Me.ctxtAddress1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.ctxtAddress1.Properties.MaxLength = 45
        Me.ctxtAddress1.Properties.Tag = "!@#$%^*+~`<>?':;{}[],"
        Me.ctxtAddress1.Size = New System.Drawing.Size(517, 19)
        Me.ctxtAddress1.StyleController = Me.stcTextcontroller
        Me.ctxtAddress1.TabIndex = 1
        Me.ctxtAddress1.Tag = "!@#$%^*+~`<>?':;{}[],""""1234567890"
        '
        'LabelControl6
        '
        Me.LabelControl6.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl6.Location = New System.Drawing.Point(9, 50)
        Me.LabelControl6.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl6.Name = "LabelControl6"
        Me.LabelControl6.Size = New System.Drawing.Size(39, 14)
        Me.LabelControl6.StyleController = Me.stcLabelcontroller
        Me.LabelControl6.TabIndex = 7
        Me.LabelControl6.Text = "Address"
        '
        'ctxtAcPrefix
        '
        Me.ctxtAcPrefix.Location = New System.Drawing.Point(112, 26)
        Me.ctxtAcPrefix.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtAcPrefix.Name = "ctxtAcPrefix"
        Me.ctxtAcPrefix.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAcPrefix.Properties.Appearance.Options.UseFont = True
        Me.ctxtAcPrefix.Properties.AutoHeight = False
        Me.ctxtAcPrefix.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAcPrefix.Properties.MaxLength = 10
        Me.ctxtAcPrefix.Properties.Tag = "!@#$%^*+~`<>?':;{}[]1234567890"
        Me.ctxtAcPrefix.Size = New System.Drawing.Size(177, 19)
        Me.ctxtAcPrefix.StyleController = Me.stcTextcontroller
        Me.ctxtAcPrefix.TabIndex = 0
        Me.ctxtAcPrefix.Tag = "!@#$%^*+~`<>?':;{}[],.1234567890"
        '
        'LabelControl5
        '
        Me.LabelControl5.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl5.Location = New System.Drawing.Point(9, 29)
        Me.LabelControl5.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl5.Name = "LabelControl5"
        Me.LabelControl5.Size = New System.Drawing.Size(72, 14)
        Me.LabelControl5.StyleController = Me.stcLabelcontroller
        Me.LabelControl5.TabIndex = 2
        Me.LabelControl5.Text = "Account Prefix"
        '
        'GroupControl1
        '
        Me.GroupControl1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl1.Appearance.Options.UseFont = True
        Me.GroupControl1.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.GroupControl1.Name = "GroupControl1"
        Me.GroupControl1.Size = New System.Drawing.Size(648, 154)
        Me.GroupControl1.TabIndex = 0
        Me.GroupControl1.Text = "Basic Details"
        '
        'ctxtFirmnumber
        '
        Me.ctxtFirmnumber.Enabled = False
        Me.ctxtFirmnumber.Location = New System.Drawing.Point(112, 26)
        Me.ctxtFirmnumber.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtFirmnumber.MenuManager = Me.BrMainMenu
        Me.ctxtFirmnumber.Name = "ctxtFirmnumber"
        Me.ctxtFirmnumber.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.ccboFirmnumber.Name = "ccboFirmnumber"
        Me.ccboFirmnumber.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.ccboFirmnumber.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ccboFirmnumber.Size = New System.Drawing.Size(348, 20)
        Me.ccboFirmnumber.StyleController = Me.stcTextcontroller
        Me.ccboFirmnumber.TabIndex = 53
        '
        'lblFirmnumber
        '
        Me.lblFirmnumber.Location = New System.Drawing.Point(9, 27)
        Me.lblFirmnumber.Margin = New System.Windows.Forms.Padding(2)
        Me.lblFirmnumber.Name = "lblFirmnumber"
        Me.lblFirmnumber.Size = New System.Drawing.Size(61, 14)
        Me.lblFirmnumber.StyleController = Me.stcLabelcontroller
        Me.lblFirmnumber.TabIndex = 51
        Me.lblFirmnumber.Text = "Firmnumber"
        '
        'PanelControl3
        '
        Me.PanelControl3.Controls.Add(Me.GroupControl4)
        Me.PanelControl3.Dock = System.Windows.Forms.DockStyle.Right
        Me.PanelControl3.Location = New System.Drawing.Point(464, 22)
        Me.PanelControl3.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelControl3.Name = "PanelControl3"
        Me.PanelControl3.Size = New System.Drawing.Size(182, 130)
        Me.PanelControl3.TabIndex = 49
        '
        'GroupControl4
        '
        Me.GroupControl4.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl4.AppearanceCaption.Options.UseFont = True
        Me.GroupControl4.AppearanceCaption.Options.UseTextOptions = True
        Me.GroupControl4.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GroupControl4.Controls.Add(Me.grConFirmDetail)
        Me.GroupControl4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl4.Location = New System.Drawing.Point(2, 2)
        Me.GroupControl4.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupControl4.Name = "GroupControl4"
        Me.GroupControl4.Size = New System.Drawing.Size(178, 126)
        Me.GroupControl4.TabIndex = 36
        Me.GroupControl4.Text = "Firm Details"
        '
        'grConFirmDetail
        '
        Me.grConFirmDetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConFirmDetail.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConFirmDetail.Location = New System.Drawing.Point(2, 22)
        Me.grConFirmDetail.MainView = Me.grvwFirmDetail
        Me.grConFirmDetail.Margin = New System.Windows.Forms.Padding(2)
        Me.grConFirmDetail.MenuManager = Me.BrMainMenu
        Me.grConFirmDetail.Name = "grConFirmDetail"
        Me.grConFirmDetail.Size = New System.Drawing.Size(174, 102)
        Me.grConFirmDetail.TabIndex = 36
        Me.grConFirmDetail.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvwFirmDetail})
        '
        'grvwFirmDetail
        '
        Me.grvwFirmDetail.GridControl = Me.grConFirmDetail
        Me.grvwFirmDetail.Name = "grvwFirmDetail"
        Me.grvwFirmDetail.OptionsView.ShowColumnHeaders = False
        Me.grvwFirmDetail.OptionsView.ShowGroupPanel = False
        '
        'chkRestrict
        '
        Me.chkRestrict.Location = New System.Drawing.Point(433, 120)
        Me.chkRestrict.Margin = New System.Windows.Forms.Padding(2)
        Me.chkRestrict.Name = "chkRestrict"
        Me.chkRestrict.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.chkRestrict.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRestrict.Properties.Appearance.Options.UseBackColor = True
        Me.chkRestrict.Properties.Appearance.Options.UseFont = True
        Me.chkRestrict.Properties.Caption = ""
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
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(113, 14)
        Me.LabelControl4.StyleController = Me.stcLabelcontroller
        Me.LabelControl4.TabIndex = 9
        Me.LabelControl4.Text = "Restrict Branch Access"
        '
        'leAccountType
        '
        Me.leAccountType.Location = New System.Drawing.Point(112, 120)
        Me.leAccountType.Margin = New System.Windows.Forms.Padding(2)
        Me.leAccountType.MenuManager = Me.BrMainMenu
        Me.leAccountType.Name = "leAccountType"
        Me.leAccountType.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leAccountType.Properties.Appearance.Options.UseFont = True
        Me.leAccountType.Properties.AutoHeight = False
        Me.leAccountType.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Down)})
        Me.leAccountType.Properties.NullText = ""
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
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(73, 14)
        Me.LabelControl3.StyleController = Me.stcLabelcontroller
        Me.LabelControl3.TabIndex = 7
        Me.LabelControl3.Text = "Accounts Type"
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(9, 51)
        Me.LabelControl2.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(74, 14)
        Me.LabelControl2.StyleController = Me.stcLabelcontroller
        Me.LabelControl2.TabIndex = 6
        Me.LabelControl2.Text = "Accounts Code"
        '
        'ctxtAcCode
        '
        Me.ctxtAcCode.Location = New System.Drawing.Point(112, 50)
        Me.ctxtAcCode.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtAcCode.Name = "ctxtAcCode"
        Me.ctxtAcCode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAcCode.Properties.Appearance.Options.UseFont = True
        Me.ctxtAcCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAcCode.Properties.MaxLength = 10
        Me.ctxtAcCode.Properties.Tag = "=-!@#$%^&*()+\~`<>?/':;{}[],.|"
        Me.ctxtAcCode.Size = New System.Drawing.Size(348, 20)
        Me.ctxtAcCode.StyleController = Me.stcTextcontroller
        Me.ctxtAcCode.TabIndex = 1
        '
        'ctxtcChequeName
        '
        Me.ctxtcChequeName.Location = New System.Drawing.Point(112, 97)
        Me.ctxtcChequeName.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtcChequeName.Name = "ctxtcChequeName"
        Me.ctxtcChequeName.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.ctxtcChequeName.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtcChequeName.Properties.Appearance.Options.UseFont = True
        Me.ctxtcChequeName.Properties.AutoHeight = False
        Me.ctxtcChequeName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtcChequeName.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.ctxtcChequeName.Properties.MaxLength = 70
        Me.ctxtcChequeName.Properties.Tag = "!@#$%^*+~`<>?':;{}[],"
        Me.ctxtcChequeName.Size = New System.Drawing.Size(348, 19)
        Me.ctxtcChequeName.StyleController = Me.stcTextcontroller
        Me.ctxtcChequeName.TabIndex = 3
        Me.ctxtcChequeName.Tag = "!@#$%^*~`<>?':;{}[],""""1234567890"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(9, 99)
        Me.LabelControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(97, 14)
        Me.LabelControl1.StyleController = Me.stcLabelcontroller
        Me.LabelControl1.TabIndex = 3
        Me.LabelControl1.Text = "Cheque Print Name"
        '
        'ctxtAcName
        '
        Me.ctxtAcName.Location = New System.Drawing.Point(112, 74)
        Me.ctxtAcName.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtAcName.Name = "ctxtAcName"
        Me.ctxtAcName.Properties.AllowNullInput = DevExpress.Utils.DefaultBoolean.[False]
        Me.ctxtAcName.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtAcName.Properties.Appearance.Options.UseFont = True
        Me.ctxtAcName.Properties.AutoHeight = False
        Me.ctxtAcName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAcName.Properties.EditFormat.FormatString = "d"
        Me.ctxtAcName.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Custom
        Me.ctxtAcName.Properties.MaxLength = 70
        Me.ctxtAcName.Properties.Tag = "!@#$%^*+~`<>?':;{}[],"
        Me.ctxtAcName.Size = New System.Drawing.Size(348, 19)
        Me.ctxtAcName.StyleController = Me.stcTextcontroller
        Me.ctxtAcName.TabIndex = 2
        Me.ctxtAcName.Tag = "!@#$%^*~`<>?':;{}[],""""1234567890"
        '
        'lblLdUserName
        '
        Me.lblLdUserName.Location = New System.Drawing.Point(9, 76)
        Me.lblLdUserName.Margin = New System.Windows.Forms.Padding(2)
        Me.lblLdUserName.Name = "lblLdUserName"
        Me.lblLdUserName.Size = New System.Drawing.Size(77, 14)
        Me.lblLdUserName.StyleController = Me.stcLabelcontroller
        Me.lblLdUserName.TabIndex = 1
        Me.lblLdUserName.Text = "Accounts Name"
        '
        'tbpagBankDetails
        '
        Me.tbpagBankDetails.Appearance.Header.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbpagBankDetails.Appearance.Header.Options.UseFont = True
        Me.tbpagBankDetails.Appearance.HeaderActive.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbpagBankDetails.Appearance.HeaderActive.Options.UseFont = True
        Me.tbpagBankDetails.Controls.Add(Me.PanelControl2)
        Me.tbpagBankDetails.Name = "tbpagBankDetails"
        Me.tbpagBankDetails.Size = New System.Drawing.Size(652, 447)
        Me.tbpagBankDetails.Text = "Ba&nk Details"
        '
        'PanelControl2
        '
        Me.PanelControl2.Controls.Add(Me.GroupControl3)
        Me.PanelControl2.Controls.Add(Me.grpLDDetails)
        Me.PanelControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelControl2.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl2.Margin = New System.Windows.Forms.Padding(2)
        Me.PanelControl2.Name = "PanelControl2"
        Me.PanelControl2.Size = New System.Drawing.Size(652, 447)
        Me.PanelControl2.TabIndex = 1
        '
        'GroupControl3
        '
        Me.GroupControl3.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.GroupControl3.Appearance.Options.UseBackColor = True
        Me.GroupControl3.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl3.AppearanceCaption.Options.UseFont = True
        Me.GroupControl3.AppearanceCaption.Options.UseTextOptions = True
        Me.GroupControl3.AppearanceCaption.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GroupControl3.Controls.Add(Me.grConldbankdetails)
        Me.GroupControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl3.Location = New System.Drawing.Point(2, 107)
        Me.GroupControl3.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupControl3.Name = "GroupControl3"
        Me.GroupControl3.Size = New System.Drawing.Size(648, 338)
        Me.GroupControl3.TabIndex = 1
        Me.GroupControl3.Text = "Bank Details"
        '
        'grConldbankdetails
        '
        Me.grConldbankdetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConldbankdetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2)
        Me.grConldbankdetails.Location = New System.Drawing.Point(2, 22)
        Me.grConldbankdetails.MainView = Me.grVwldbankdetails
        Me.grConldbankdetails.Margin = New System.Windows.Forms.Padding(2)
        Me.grConldbankdetails.MenuManager = Me.BrMainMenu
        Me.grConldbankdetails.Name = "grConldbankdetails"
        Me.grConldbankdetails.Size = New System.Drawing.Size(644, 314)
        Me.grConldbankdetails.TabIndex = 0
        Me.grConldbankdetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwldbankdetails})
        '
        'grVwldbankdetails
        '
        Me.grVwldbankdetails.GridControl = Me.grConldbankdetails
        Me.grVwldbankdetails.Name = "grVwldbankdetails"
        Me.grVwldbankdetails.OptionsView.ShowGroupPanel = False
        '
        'grpLDDetails
        '
        Me.grpLDDetails.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.grpLDDetails.Name = "grpLDDetails"
        Me.grpLDDetails.Size = New System.Drawing.Size(648, 105)
        Me.grpLDDetails.TabIndex = 0
        Me.grpLDDetails.Text = "Bank Details"
        '
        'LabelControl26
        '
        Me.LabelControl26.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl26.Location = New System.Drawing.Point(8, 77)
        Me.LabelControl26.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl26.Name = "LabelControl26"
        Me.LabelControl26.Size = New System.Drawing.Size(64, 14)
        Me.LabelControl26.StyleController = Me.stcLabelcontroller
        Me.LabelControl26.TabIndex = 27
        Me.LabelControl26.Text = "Source Bank"
        '
        'leSourceBank
        '
        Me.leSourceBank.Location = New System.Drawing.Point(91, 75)
        Me.leSourceBank.MenuManager = Me.BrMainMenu
        Me.leSourceBank.Name = "leSourceBank"
        Me.leSourceBank.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leSourceBank.Properties.NullText = ""
        Me.leSourceBank.Size = New System.Drawing.Size(161, 20)
        Me.leSourceBank.StyleController = Me.stcTextcontroller
        Me.leSourceBank.TabIndex = 26
        '
        'leldBankCMS
        '
        Me.leldBankCMS.Location = New System.Drawing.Point(91, 51)
        Me.leldBankCMS.Margin = New System.Windows.Forms.Padding(2)
        Me.leldBankCMS.MenuManager = Me.BrMainMenu
        Me.leldBankCMS.Name = "leldBankCMS"
        Me.leldBankCMS.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leldBankCMS.Properties.Appearance.Options.UseFont = True
        Me.leldBankCMS.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leldBankCMS.Properties.NullText = ""
        Me.leldBankCMS.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.leldBankCMS.Size = New System.Drawing.Size(161, 20)
        Me.leldBankCMS.StyleController = Me.stcTextcontroller
        Me.leldBankCMS.TabIndex = 3
        '
        'LabelControl15
        '
        Me.LabelControl15.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl15.Location = New System.Drawing.Point(8, 51)
        Me.LabelControl15.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl15.Name = "LabelControl15"
        Me.LabelControl15.Size = New System.Drawing.Size(68, 14)
        Me.LabelControl15.StyleController = Me.stcLabelcontroller
        Me.LabelControl15.TabIndex = 25
        Me.LabelControl15.Text = "Bank for CMS"
        '
        'leldbankpoaflag
        '
        Me.leldbankpoaflag.Location = New System.Drawing.Point(586, 50)
        Me.leldbankpoaflag.Margin = New System.Windows.Forms.Padding(2)
        Me.leldbankpoaflag.MenuManager = Me.BrMainMenu
        Me.leldbankpoaflag.Name = "leldbankpoaflag"
        Me.leldbankpoaflag.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leldbankpoaflag.Properties.Appearance.Options.UseFont = True
        Me.leldbankpoaflag.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leldbankpoaflag.Properties.NullText = ""
        Me.leldbankpoaflag.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.leldbankpoaflag.Size = New System.Drawing.Size(46, 20)
        Me.leldbankpoaflag.StyleController = Me.stcTextcontroller
        Me.leldbankpoaflag.TabIndex = 6
        '
        'leldbankactype
        '
        Me.leldbankactype.Location = New System.Drawing.Point(490, 27)
        Me.leldbankactype.Margin = New System.Windows.Forms.Padding(2)
        Me.leldbankactype.MenuManager = Me.BrMainMenu
        Me.leldbankactype.Name = "leldbankactype"
        Me.leldbankactype.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leldbankactype.Properties.Appearance.Options.UseFont = True
        Me.leldbankactype.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leldbankactype.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("ACTYPE", "ACTYPE")})
        Me.leldbankactype.Properties.DisplayMember = "ACTYPE"
        Me.leldbankactype.Properties.NullText = ""
        Me.leldbankactype.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.leldbankactype.Properties.ValueMember = "ACTYPE"
        Me.leldbankactype.Size = New System.Drawing.Size(142, 20)
        Me.leldbankactype.StyleController = Me.stcTextcontroller
        Me.leldbankactype.TabIndex = 2
        '
        'ctxtldbrcode
        '
        Me.ctxtldbrcode.Location = New System.Drawing.Point(491, 51)
        Me.ctxtldbrcode.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtldbrcode.Name = "ctxtldbrcode"
        Me.ctxtldbrcode.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtldbrcode.Properties.Appearance.Options.UseFont = True
        Me.ctxtldbrcode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtldbrcode.Properties.MaxLength = 7
        Me.ctxtldbrcode.Size = New System.Drawing.Size(53, 20)
        Me.ctxtldbrcode.StyleController = Me.stcTextcontroller
        Me.ctxtldbrcode.TabIndex = 5
        '
        'LabelControl16
        '
        Me.LabelControl16.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl16.Location = New System.Drawing.Point(451, 51)
        Me.LabelControl16.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl16.Name = "LabelControl16"
        Me.LabelControl16.Size = New System.Drawing.Size(27, 14)
        Me.LabelControl16.StyleController = Me.stcLabelcontroller
        Me.LabelControl16.TabIndex = 19
        Me.LabelControl16.Text = "Br.Cd"
        '
        'LabelControl18
        '
        Me.LabelControl18.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl18.Location = New System.Drawing.Point(551, 54)
        Me.LabelControl18.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl18.Name = "LabelControl18"
        Me.LabelControl18.Size = New System.Drawing.Size(22, 14)
        Me.LabelControl18.StyleController = Me.stcLabelcontroller
        Me.LabelControl18.TabIndex = 14
        Me.LabelControl18.Text = "POA"
        '
        'ctxtldbankmicr
        '
        Me.ctxtldbankmicr.Location = New System.Drawing.Point(309, 51)
        Me.ctxtldbankmicr.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtldbankmicr.Name = "ctxtldbankmicr"
        Me.ctxtldbankmicr.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtldbankmicr.Properties.Appearance.Options.UseFont = True
        Me.ctxtldbankmicr.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtldbankmicr.Properties.MaxLength = 9
        Me.ctxtldbankmicr.Size = New System.Drawing.Size(133, 20)
        Me.ctxtldbankmicr.StyleController = Me.stcTextcontroller
        Me.ctxtldbankmicr.TabIndex = 4
        '
        'LabelControl19
        '
        Me.LabelControl19.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl19.Location = New System.Drawing.Point(262, 51)
        Me.LabelControl19.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(26, 14)
        Me.LabelControl19.StyleController = Me.stcLabelcontroller
        Me.LabelControl19.TabIndex = 12
        Me.LabelControl19.Text = "MICR"
        '
        'ctxtldbankacno
        '
        Me.ctxtldbankacno.Location = New System.Drawing.Point(309, 27)
        Me.ctxtldbankacno.Margin = New System.Windows.Forms.Padding(2)
        Me.ctxtldbankacno.Name = "ctxtldbankacno"
        Me.ctxtldbankacno.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ctxtldbankacno.Properties.Appearance.Options.UseFont = True
        Me.ctxtldbankacno.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtldbankacno.Properties.MaxLength = 25
        Me.ctxtldbankacno.Size = New System.Drawing.Size(133, 20)
        Me.ctxtldbankacno.StyleController = Me.stcTextcontroller
        Me.ctxtldbankacno.TabIndex = 1
        '
        'LabelControl20
        '
        Me.LabelControl20.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl20.Location = New System.Drawing.Point(262, 27)
        Me.LabelControl20.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl20.Name = "LabelControl20"
        Me.LabelControl20.Size = New System.Drawing.Size(42, 14)
        Me.LabelControl20.StyleController = Me.stcLabelcontroller
        Me.LabelControl20.TabIndex = 10
        Me.LabelControl20.Text = "A/C  No."
        '
        'leldBankName
        '
        Me.leldBankName.Location = New System.Drawing.Point(91, 27)
        Me.leldBankName.Margin = New System.Windows.Forms.Padding(2)
        Me.leldBankName.MenuManager = Me.BrMainMenu
        Me.leldBankName.Name = "leldBankName"
        Me.leldBankName.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.leldBankName.Properties.Appearance.Options.UseFont = True
        Me.leldBankName.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leldBankName.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CBANKNAME", "CBANKNAME")})
        Me.leldBankName.Properties.DisplayMember = "CBANKNAME"
        Me.leldBankName.Properties.NullText = ""
        Me.leldBankName.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.OnlyInPopup
        Me.leldBankName.Properties.ValueMember = "CBANKNAME"
        Me.leldBankName.Size = New System.Drawing.Size(161, 20)
        Me.leldBankName.StyleController = Me.stcTextcontroller
        Me.leldBankName.TabIndex = 0
        '
        'LabelControl21
        '
        Me.LabelControl21.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl21.Location = New System.Drawing.Point(8, 27)
        Me.LabelControl21.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl21.Name = "LabelControl21"
        Me.LabelControl21.Size = New System.Drawing.Size(57, 14)
        Me.LabelControl21.StyleController = Me.stcLabelcontroller
        Me.LabelControl21.TabIndex = 6
        Me.LabelControl21.Text = "Bank Name"
        '
        'LabelControl25
        '
        Me.LabelControl25.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelControl25.Location = New System.Drawing.Point(451, 27)
        Me.LabelControl25.Margin = New System.Windows.Forms.Padding(2)
        Me.LabelControl25.Name = "LabelControl25"
        Me.LabelControl25.Size = New System.Drawing.Size(24, 14)
        Me.LabelControl25.StyleController = Me.stcLabelcontroller
        Me.LabelControl25.TabIndex = 4
        Me.LabelControl25.Text = "Type"
        '
        'GroupControl13
        '
        Me.GroupControl13.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl13.AppearanceCaption.Options.UseFont = True
        Me.GroupControl13.Controls.Add(Me.GroupControl22)
        Me.GroupControl13.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupControl13.Location = New System.Drawing.Point(0, 481)
        Me.GroupControl13.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupControl13.Name = "GroupControl13"
        Me.GroupControl13.ShowCaption = False
        Me.GroupControl13.Size = New System.Drawing.Size(658, 25)
        Me.GroupControl13.TabIndex = 290
        Me.GroupControl13.Text = "Inward Details"
        '
        'GroupControl22
        '
        Me.GroupControl22.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl22.AppearanceCaption.Options.UseFont = True
        Me.GroupControl22.Controls.Add(Me.DnFillDisplay)
        Me.GroupControl22.Dock = System.Windows.Forms.DockStyle.Right
        Me.GroupControl22.Location = New System.Drawing.Point(502, 2)
        Me.GroupControl22.Margin = New System.Windows.Forms.Padding(2)
        Me.GroupControl22.Name = "GroupControl22"
        Me.GroupControl22.ShowCaption = False
        Me.GroupControl22.Size = New System.Drawing.Size(154, 21)
        Me.GroupControl22.TabIndex = 20
        Me.GroupControl22.Text = "Inward Details"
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
        Me.DnFillDisplay.Name = "DnFillDisplay"
        Me.DnFillDisplay.Size = New System.Drawing.Size(150, 20)
        Me.DnFillDisplay.StyleController = Me.stcTextcontroller
        Me.DnFillDisplay.TabIndex = 0
        Me.DnFillDisplay.Text = "DataNavigator1"
        Me.DnFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.[End]
        Me.DnFillDisplay.TextStringFormat = " {0} / {1}"
        '
        'Imagecollection
        '
        Me.Imagecollection.ImageStream = CType(resources.GetObject("Imagecollection.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.Imagecollection.Images.SetKeyName(0, "ADD.png")
        Me.Imagecollection.Images.SetKeyName(1, "EDIT.png")
        Me.Imagecollection.Images.SetKeyName(2, "DELETE.png")
        Me.Imagecollection.Images.SetKeyName(3, "SAVE.png")
        Me.Imagecollection.Images.SetKeyName(4, "LD_EXCEL.png")
        Me.Imagecollection.Images.SetKeyName(5, "SEARCH.png")
        Me.Imagecollection.Images.SetKeyName(6, "LD_Browse.png")
        Me.Imagecollection.Images.SetKeyName(7, "NEW EXIT 24-1.png")
        '
        'frmSetupAccounts
        '
        Me.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(658, 506)
        Me.Controls.Add(Me.GroupControl13)
        Me.Controls.Add(Me.TabMain)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(792, 612)
        Me.MinimumSize = New System.Drawing.Size(598, 486)
        Me.Name = "frmSetupAccounts"
        Me.Text = "Setup Accounts"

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

    End Sub

End Class
