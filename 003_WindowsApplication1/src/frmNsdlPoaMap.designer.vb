Partial Class frmNsdlPoaMap
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNsdlPoaMap))
        Me.grpClientDetails = New DevExpress.XtraEditors.GroupControl()
        Me.ctxtClientName = New DevExpress.XtraEditors.TextEdit()
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.ctxtThirdHolderName = New DevExpress.XtraEditors.TextEdit()
        Me.lblThirdHolder = New DevExpress.XtraEditors.LabelControl()
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.ctxtSecondHolderName = New DevExpress.XtraEditors.TextEdit()
        Me.lblSecondHolder = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtClientCode = New DevExpress.XtraEditors.TextEdit()
        Me.lblClientCode = New DevExpress.XtraEditors.LabelControl()
        Me.DxErrorProvider = New DevExpress.XtraEditors.DXErrorProvider.DXErrorProvider(Me.components)
        Me.DxValidationProvider = New DevExpress.XtraEditors.DXErrorProvider.DXValidationProvider(Me.components)
        Me.imgMasterPOAAssignment = New DevExpress.Utils.ImageCollection(Me.components)
        Me.brMainMenu = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.ImageCollectionNew = New DevExpress.Utils.ImageCollection(Me.components)
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.ctxtStatusBarText = New DevExpress.XtraBars.BarStaticItem()
        Me.ToolTipController = New DevExpress.Utils.ToolTipController(Me.components)
        Me.pctPOASignature = New DevExpress.XtraEditors.PictureEdit()
        Me.grpSignature = New DevExpress.XtraEditors.GroupControl()
        Me.grConAuthSign = New DevExpress.XtraGrid.GridControl()
        Me.grVwAuthSign = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CHOLDERFLAG = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CADDDELFLAG = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CPOATYPE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CPOAID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CPOANAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DCREATIONDATE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DDEACTIVATIONDATE = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CMODFLG = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
        CType(Me.grpClientDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpClientDetails.SuspendLayout()
        CType(Me.ctxtClientName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtThirdHolderName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtSecondHolderName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtClientCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgMasterPOAAssignment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctPOASignature.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpSignature, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpSignature.SuspendLayout()
        CType(Me.grConAuthSign, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwAuthSign, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpClientDetails
        '
        Me.grpClientDetails.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpClientDetails.Appearance.Options.UseFont = True
        Me.grpClientDetails.AppearanceCaption.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpClientDetails.AppearanceCaption.Options.UseFont = True
        Me.grpClientDetails.Controls.Add(Me.ctxtClientName)
        Me.grpClientDetails.Controls.Add(Me.ctxtThirdHolderName)
        Me.grpClientDetails.Controls.Add(Me.lblThirdHolder)
        Me.grpClientDetails.Controls.Add(Me.ctxtSecondHolderName)
        Me.grpClientDetails.Controls.Add(Me.lblSecondHolder)
        Me.grpClientDetails.Controls.Add(Me.ctxtClientCode)
        Me.grpClientDetails.Controls.Add(Me.lblClientCode)
        Me.grpClientDetails.Location = New System.Drawing.Point(1, 31)
        Me.grpClientDetails.Name = "grpClientDetails"
        Me.grpClientDetails.Size = New System.Drawing.Size(465, 106)
        Me.grpClientDetails.TabIndex = 0
        Me.grpClientDetails.Text = "Account Details"
        '
        'ctxtClientName
        '
        Me.ctxtClientName.EnterMoveNextControl = True
        Me.ctxtClientName.Location = New System.Drawing.Point(191, 26)
        Me.ctxtClientName.Name = "ctxtClientName"
        Me.ctxtClientName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtClientName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtClientName.Properties.MaxLength = 50
        Me.ctxtClientName.Properties.Tag = "208"
        Me.ctxtClientName.Size = New System.Drawing.Size(257, 22)
        Me.ctxtClientName.StyleController = Me.stccTextController
        Me.ctxtClientName.TabIndex = 1
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.BackColor = System.Drawing.Color.White
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseBackColor = True
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.stccTextController.AppearanceDropDown.Options.UseBackColor = True
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.stccTextController.AppearanceDropDownHeader.Options.UseBackColor = True
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Verdana", 9.0!)
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseBackColor = True
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'ctxtThirdHolderName
        '
        Me.ctxtThirdHolderName.EnterMoveNextControl = True
        Me.ctxtThirdHolderName.Location = New System.Drawing.Point(103, 76)
        Me.ctxtThirdHolderName.Name = "ctxtThirdHolderName"
        Me.ctxtThirdHolderName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtThirdHolderName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtThirdHolderName.Properties.MaxLength = 50
        Me.ctxtThirdHolderName.Properties.Tag = "208"
        Me.ctxtThirdHolderName.Size = New System.Drawing.Size(345, 22)
        Me.ctxtThirdHolderName.StyleController = Me.stccTextController
        Me.ctxtThirdHolderName.TabIndex = 3
        '
        'lblThirdHolder
        '
        Me.lblThirdHolder.Location = New System.Drawing.Point(9, 79)
        Me.lblThirdHolder.Name = "lblThirdHolder"
        Me.lblThirdHolder.Size = New System.Drawing.Size(75, 16)
        Me.lblThirdHolder.StyleController = Me.stccLabelController
        Me.lblThirdHolder.TabIndex = 256
        Me.lblThirdHolder.Text = "Third Holder"
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
        '
        'ctxtSecondHolderName
        '
        Me.ctxtSecondHolderName.EnterMoveNextControl = True
        Me.ctxtSecondHolderName.Location = New System.Drawing.Point(103, 51)
        Me.ctxtSecondHolderName.Name = "ctxtSecondHolderName"
        Me.ctxtSecondHolderName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtSecondHolderName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtSecondHolderName.Properties.MaxLength = 50
        Me.ctxtSecondHolderName.Properties.Tag = "208"
        Me.ctxtSecondHolderName.Size = New System.Drawing.Size(345, 22)
        Me.ctxtSecondHolderName.StyleController = Me.stccTextController
        Me.ctxtSecondHolderName.TabIndex = 2
        '
        'lblSecondHolder
        '
        Me.lblSecondHolder.Location = New System.Drawing.Point(9, 54)
        Me.lblSecondHolder.Name = "lblSecondHolder"
        Me.lblSecondHolder.Size = New System.Drawing.Size(87, 16)
        Me.lblSecondHolder.StyleController = Me.stccLabelController
        Me.lblSecondHolder.TabIndex = 254
        Me.lblSecondHolder.Text = "Second Holder"
        '
        'ctxtClientCode
        '
        Me.ctxtClientCode.EnterMoveNextControl = True
        Me.ctxtClientCode.Location = New System.Drawing.Point(103, 26)
        Me.ctxtClientCode.Name = "ctxtClientCode"
        Me.ctxtClientCode.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtClientCode.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtClientCode.Properties.MaxLength = 20
        Me.ctxtClientCode.Properties.Tag = "5"
        Me.ctxtClientCode.Size = New System.Drawing.Size(86, 22)
        Me.ctxtClientCode.StyleController = Me.stccTextController
        Me.ctxtClientCode.TabIndex = 0
        '
        'lblClientCode
        '
        Me.lblClientCode.Location = New System.Drawing.Point(9, 29)
        Me.lblClientCode.Name = "lblClientCode"
        Me.lblClientCode.Size = New System.Drawing.Size(71, 16)
        Me.lblClientCode.StyleController = Me.stccLabelController
        Me.lblClientCode.TabIndex = 252
        Me.lblClientCode.Text = "PAN No."
        '
        'DxErrorProvider
        '
        Me.DxErrorProvider.ContainerControl = Me
        '
        'DxValidationProvider
        '
        Me.DxValidationProvider.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Auto
        '
        'imgMasterPOAAssignment
        '
        Me.imgMasterPOAAssignment.ImageStream = CType(resources.GetObject("imgMasterPOAAssignment.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgMasterPOAAssignment.Images.SetKeyName(0, "POePmApDetails_8564.png")
        Me.imgMasterPOAAssignment.Images.SetKeyName(1, "ChAddDelFlag_8562.png")
        Me.imgMasterPOAAssignment.Images.SetKeyName(2, "ChFirstName_8490.png")
        Me.imgMasterPOAAssignment.Images.SetKeyName(3, "ChSecondName_8489.png")
        Me.imgMasterPOAAssignment.Images.SetKeyName(4, "DSigAcPrDate_8493.png")
        Me.imgMasterPOAAssignment.Images.SetKeyName(5, "ChThirdName_8492.png")
        Me.imgMasterPOAAssignment.Images.SetKeyName(6, "ChPanNo_8502.png")
        Me.imgMasterPOAAssignment.Images.SetKeyName(7, "DSigAcCrDate_8566.png")
        Me.imgMasterPOAAssignment.Images.SetKeyName(8, "POestatusmsg_8567.png")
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
        Me.brMainMenu.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarButtonItem1, Me.ctxtStatusBarText})
        Me.brMainMenu.MaxItemId = 4
        '
        'Bar1
        '
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("Verdana", 7.8!)
        Me.Bar1.BarAppearance.Normal.Options.UseFont = True
        Me.Bar1.BarName = "Custom 3"
        Me.Bar1.CanDockStyle = DevExpress.XtraBars.BarCanDockStyle.Top
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DisableClose = True
        Me.Bar1.OptionsBar.DisableCustomization = True
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.RotateWhenVertical = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.Text = "Custom 3"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(759, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 353)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(759, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 324)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(759, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 324)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "COPY.gif")
        Me.ImageCollectionNew.Images.SetKeyName(1, "PASTE.gif")
        Me.ImageCollectionNew.Images.SetKeyName(2, "SAVE.gif")
        Me.ImageCollectionNew.Images.SetKeyName(3, "UNDO.gif")
        Me.ImageCollectionNew.Images.SetKeyName(4, "NEW_NEW.gif")
        Me.ImageCollectionNew.Images.SetKeyName(5, "OK.gif")
        Me.ImageCollectionNew.Images.SetKeyName(6, "EXIT.gif")
        Me.ImageCollectionNew.Images.SetKeyName(7, "RELOAD.gif")
        Me.ImageCollectionNew.InsertGalleryImage("printpreview_32x32.png", "images/print/printpreview_32x32.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/print/printpreview_32x32.png"), 8)
        Me.ImageCollectionNew.Images.SetKeyName(8, "printpreview_32x32.png")
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "New"
        Me.BarButtonItem1.Id = 0
        Me.BarButtonItem1.Name = "New"
        '
        'ctxtStatusBarText
        '
        Me.ctxtStatusBarText.AutoSize = DevExpress.XtraBars.BarStaticItemSize.Spring
        Me.ctxtStatusBarText.Caption = "ctxtStatusBarText"
        Me.ctxtStatusBarText.Id = 1
        Me.ctxtStatusBarText.Name = "ctxtStatusBarText"
        Me.ctxtStatusBarText.Size = New System.Drawing.Size(32, 0)
        Me.ctxtStatusBarText.Width = 32
        '
        'ToolTipController
        '
        Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.RightCenter
        Me.ToolTipController.ToolTipType = DevExpress.Utils.ToolTipType.Standard
        '
        'pctPOASignature
        '
        Me.pctPOASignature.Cursor = System.Windows.Forms.Cursors.Default
        Me.pctPOASignature.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pctPOASignature.Location = New System.Drawing.Point(2, 21)
        Me.pctPOASignature.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.pctPOASignature.MenuManager = Me.brMainMenu
        Me.pctPOASignature.Name = "pctPOASignature"
        Me.pctPOASignature.Properties.Appearance.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pctPOASignature.Properties.Appearance.Options.UseFont = True
        Me.pctPOASignature.Properties.ReadOnly = True
        Me.pctPOASignature.Properties.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Stretch
        Me.pctPOASignature.Size = New System.Drawing.Size(278, 83)
        Me.pctPOASignature.TabIndex = 0
        '
        'grpSignature
        '
        Me.grpSignature.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSignature.Appearance.Options.UseFont = True
        Me.grpSignature.AppearanceCaption.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpSignature.AppearanceCaption.Options.UseFont = True
        Me.grpSignature.Controls.Add(Me.pctPOASignature)
        Me.grpSignature.Location = New System.Drawing.Point(472, 31)
        Me.grpSignature.Name = "grpSignature"
        Me.grpSignature.Size = New System.Drawing.Size(282, 106)
        Me.grpSignature.TabIndex = 1
        Me.grpSignature.Text = "Account Signature"
        '
        'grConAuthSign
        '
        Me.grConAuthSign.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConAuthSign.Location = New System.Drawing.Point(3, 142)
        Me.grConAuthSign.MainView = Me.grVwAuthSign
        Me.grConAuthSign.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConAuthSign.MenuManager = Me.brMainMenu
        Me.grConAuthSign.Name = "grConAuthSign"
        Me.grConAuthSign.Size = New System.Drawing.Size(749, 205)
        Me.grConAuthSign.TabIndex = 2
        Me.grConAuthSign.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwAuthSign, Me.GridView2})
        '
        'grVwAuthSign
        '
        Me.grVwAuthSign.ColumnPanelRowHeight = 30
        Me.grVwAuthSign.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CHOLDERFLAG, Me.CADDDELFLAG, Me.CPOATYPE, Me.CPOAID, Me.CPOANAME, Me.DCREATIONDATE, Me.DDEACTIVATIONDATE, Me.CMODFLG})
        Me.grVwAuthSign.GridControl = Me.grConAuthSign
        Me.grVwAuthSign.Name = "grVwAuthSign"
        Me.grVwAuthSign.OptionsBehavior.AllowAddRows = DevExpress.Utils.DefaultBoolean.[True]
        Me.grVwAuthSign.OptionsDetail.AutoZoomDetail = True
        Me.grVwAuthSign.OptionsMenu.EnableColumnMenu = False
        Me.grVwAuthSign.OptionsPrint.AutoWidth = False
        Me.grVwAuthSign.OptionsView.ColumnAutoWidth = False
        Me.grVwAuthSign.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grVwAuthSign.OptionsView.ShowGroupPanel = False
        '
        'CHOLDERFLAG
        '
        Me.CHOLDERFLAG.AppearanceCell.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CHOLDERFLAG.AppearanceCell.Options.UseFont = True
        Me.CHOLDERFLAG.AppearanceHeader.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CHOLDERFLAG.AppearanceHeader.Options.UseFont = True
        Me.CHOLDERFLAG.Caption = "Holder Flag"
        Me.CHOLDERFLAG.FieldName = "CHOLDERFLAG"
        Me.CHOLDERFLAG.Name = "CHOLDERFLAG"
        Me.CHOLDERFLAG.OptionsFilter.AllowFilter = False
        Me.CHOLDERFLAG.Visible = True
        Me.CHOLDERFLAG.VisibleIndex = 0
        Me.CHOLDERFLAG.Width = 90
        '
        'CADDDELFLAG
        '
        Me.CADDDELFLAG.AppearanceCell.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CADDDELFLAG.AppearanceCell.Options.UseFont = True
        Me.CADDDELFLAG.AppearanceHeader.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CADDDELFLAG.AppearanceHeader.Options.UseFont = True
        Me.CADDDELFLAG.Caption = "CADDDELFLAG"
        Me.CADDDELFLAG.FieldName = "CADDDELFLAG"
        Me.CADDDELFLAG.Name = "CADDDELFLAG"
        Me.CADDDELFLAG.OptionsFilter.AllowFilter = False
        Me.CADDDELFLAG.Visible = True
        Me.CADDDELFLAG.VisibleIndex = 1
        Me.CADDDELFLAG.Width = 90
        '
        'CPOATYPE
        '
        Me.CPOATYPE.AppearanceCell.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CPOATYPE.AppearanceCell.Options.UseFont = True
        Me.CPOATYPE.AppearanceHeader.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CPOATYPE.AppearanceHeader.Options.UseFont = True
        Me.CPOATYPE.Caption = "POA Type"
        Me.CPOATYPE.FieldName = "CPOATYPE"
        Me.CPOATYPE.Name = "CPOATYPE"
        Me.CPOATYPE.Visible = True
        Me.CPOATYPE.VisibleIndex = 2
        Me.CPOATYPE.Width = 90
        '
        'CPOAID
        '
        Me.CPOAID.AppearanceCell.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CPOAID.AppearanceCell.Options.UseFont = True
        Me.CPOAID.AppearanceHeader.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CPOAID.AppearanceHeader.Options.UseFont = True
        Me.CPOAID.Caption = "POA UIN"
        Me.CPOAID.FieldName = "CPOAID"
        Me.CPOAID.Name = "CPOAID"
        Me.CPOAID.Visible = True
        Me.CPOAID.VisibleIndex = 3
        Me.CPOAID.Width = 90
        '
        'CPOANAME
        '
        Me.CPOANAME.AppearanceCell.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CPOANAME.AppearanceCell.Options.UseFont = True
        Me.CPOANAME.AppearanceHeader.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CPOANAME.AppearanceHeader.Options.UseFont = True
        Me.CPOANAME.Caption = "POA Name"
        Me.CPOANAME.FieldName = "CPOANAME"
        Me.CPOANAME.Name = "CPOANAME"
        Me.CPOANAME.Visible = True
        Me.CPOANAME.VisibleIndex = 4
        Me.CPOANAME.Width = 263
        '
        'DCREATIONDATE
        '
        Me.DCREATIONDATE.AppearanceCell.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DCREATIONDATE.AppearanceCell.Options.UseFont = True
        Me.DCREATIONDATE.AppearanceHeader.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DCREATIONDATE.AppearanceHeader.Options.UseFont = True
        Me.DCREATIONDATE.Caption = "Creation Date"
        Me.DCREATIONDATE.FieldName = "DCREATIONDATE"
        Me.DCREATIONDATE.Name = "DCREATIONDATE"
        Me.DCREATIONDATE.Visible = True
        Me.DCREATIONDATE.VisibleIndex = 5
        Me.DCREATIONDATE.Width = 90
        '
        'DDEACTIVATIONDATE
        '
        Me.DDEACTIVATIONDATE.AppearanceCell.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DDEACTIVATIONDATE.AppearanceCell.Options.UseFont = True
        Me.DDEACTIVATIONDATE.AppearanceHeader.Font = New System.Drawing.Font("Verdana", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DDEACTIVATIONDATE.AppearanceHeader.Options.UseFont = True
        Me.DDEACTIVATIONDATE.Caption = "Deactivation Date"
        Me.DDEACTIVATIONDATE.FieldName = "DDEACTIVATIONDATE"
        Me.DDEACTIVATIONDATE.Name = "DDEACTIVATIONDATE"
        Me.DDEACTIVATIONDATE.Visible = True
        Me.DDEACTIVATIONDATE.VisibleIndex = 6
        Me.DDEACTIVATIONDATE.Width = 100
        '
        'CMODFLG
        '
        Me.CMODFLG.Caption = "CMODFLG"
        Me.CMODFLG.FieldName = "CMODFLG"
        Me.CMODFLG.Name = "CMODFLG"
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.grConAuthSign
        Me.GridView2.Name = "GridView2"
        Me.GridView2.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Never
        '
        'DNFillDisplay
        '
        Me.DNFillDisplay.Appearance.BackColor = System.Drawing.Color.White
        Me.DNFillDisplay.Appearance.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.DNFillDisplay.Location = New System.Drawing.Point(546, 4)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(190, 22)
        Me.DNFillDisplay.StyleController = Me.stccTextController
        Me.DNFillDisplay.TabIndex = 263
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.[End]
        Me.DNFillDisplay.TextStringFormat = "POA Signature Details {0} {2}"
        '
        'frmNsdlPoaMap
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(759, 353)
        Me.Controls.Add(Me.DNFillDisplay)
        Me.Controls.Add(Me.grConAuthSign)
        Me.Controls.Add(Me.grpSignature)
        Me.Controls.Add(Me.grpClientDetails)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNsdlPoaMap"
        Me.Text = "NSDL POA Mapping"
        CType(Me.grpClientDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpClientDetails.ResumeLayout(False)
        Me.grpClientDetails.PerformLayout()
        CType(Me.ctxtClientName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtThirdHolderName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtSecondHolderName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtClientCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgMasterPOAAssignment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctPOASignature.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpSignature, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpSignature.ResumeLayout(False)
        CType(Me.grConAuthSign, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwAuthSign, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
