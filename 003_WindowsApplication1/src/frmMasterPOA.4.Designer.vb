Partial Class frmMasterPOA
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMasterPOA))
        Me.stccCheckController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stccTextController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.stccLabelController = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.DNFillDisplay = New DevExpress.XtraEditors.DataNavigator()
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
        Me.XtraTabControl1 = New DevExpress.XtraTab.XtraTabControl()
        Me.XtraTabPage1 = New DevExpress.XtraTab.XtraTabPage()
        Me.GroupControl2 = New DevExpress.XtraEditors.GroupControl()
        Me.cmbMappingFlag = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.cmbPOATypeFlag = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.GrConPOACMdetails = New DevExpress.XtraGrid.GridControl()
        Me.GrVwPOACMdetails = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grpPersonalDetails = New DevExpress.XtraEditors.GroupControl()
        Me.ctxtPinCode = New DevExpress.XtraEditors.TextEdit()
        Me.grpContactDetails = New DevExpress.XtraEditors.GroupControl()
        Me.ctxtTeleNumber = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl13 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtEmailID = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl19 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtFaxNumber = New DevExpress.XtraEditors.TextEdit()
        Me.lblFaxNumber = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtCountry = New DevExpress.XtraEditors.TextEdit()
        Me.lblCountry = New DevExpress.XtraEditors.LabelControl()
        Me.lbl = New DevExpress.XtraEditors.LabelControl()
        Me.LabelControl12 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtCity = New DevExpress.XtraEditors.TextEdit()
        Me.leStatename = New DevExpress.XtraEditors.LookUpEdit()
        Me.LabelControl11 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtAddress3 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAddress2 = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtAddress1 = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl8 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtLastName = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl7 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtMiddleName = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl4 = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtFirstName = New DevExpress.XtraEditors.TextEdit()
        Me.lblFirstName = New DevExpress.XtraEditors.LabelControl()
        Me.lblSuffix = New DevExpress.XtraEditors.LabelControl()
        Me.leTitle = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblTitle = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtSuffix = New DevExpress.XtraEditors.TextEdit()
        Me.GrpPOADetails = New DevExpress.XtraEditors.GroupControl()
        Me.chkConfWaived = New DevExpress.XtraEditors.CheckEdit()
        Me.ntxtNoofSignatures = New DevExpress.XtraEditors.TextEdit()
        Me.ctxtPANExemption = New DevExpress.XtraEditors.TextEdit()
        Me.lblPANExemptioncode = New DevExpress.XtraEditors.LabelControl()
        Me.lblNumberofSign = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtMasterPOAID = New DevExpress.XtraEditors.TextEdit()
        Me.leSubStatus = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblSubStatus = New DevExpress.XtraEditors.LabelControl()
        Me.leOccupation = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblOccupation = New DevExpress.XtraEditors.LabelControl()
        Me.lblMasterPOAId = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtPANNumber = New DevExpress.XtraEditors.TextEdit()
        Me.lblPanNumber = New DevExpress.XtraEditors.LabelControl()
        Me.lblUniqueIntRef = New DevExpress.XtraEditors.LabelControl()
        Me.leStatus = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblStatus = New DevExpress.XtraEditors.LabelControl()
        Me.leStatement = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblStatement = New DevExpress.XtraEditors.LabelControl()
        Me.leDP = New DevExpress.XtraEditors.LookUpEdit()
        Me.lblDP = New DevExpress.XtraEditors.LabelControl()
        Me.ctxtUniqueRef = New DevExpress.XtraEditors.TextEdit()
        Me.XtraTabPage2 = New DevExpress.XtraTab.XtraTabPage()
        Me.grpPOASignature = New DevExpress.XtraEditors.GroupControl()
        Me.picMasterpoasign = New DevExpress.XtraEditors.PictureEdit()
        Me.grpNumberofSignatures = New DevExpress.XtraEditors.GroupControl()
        Me.grConNumofSignatures = New DevExpress.XtraGrid.GridControl()
        Me.grVWNumofSignatures = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.CPOAINTERNALREFID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CMASTERPOAID = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NSIGNATURENUMBER = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CSTATUSFLAG = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.NSCAN = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.grpListofAuthSignatures = New DevExpress.XtraEditors.GroupControl()
        Me.grConAuthSign = New DevExpress.XtraGrid.GridControl()
        Me.grVwAuthSign = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.NASNUMBER = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.CASNAME = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        CType(Me.stccCheckController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgMasterPOAAssignment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabControl1.SuspendLayout()
        Me.XtraTabPage1.SuspendLayout()
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupControl2.SuspendLayout()
        CType(Me.cmbMappingFlag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmbPOATypeFlag.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrConPOACMdetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrVwPOACMdetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpPersonalDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPersonalDetails.SuspendLayout()
        CType(Me.ctxtPinCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpContactDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpContactDetails.SuspendLayout()
        CType(Me.ctxtTeleNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtEmailID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtFaxNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCountry.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtCity.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leStatename.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAddress3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAddress2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtAddress1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtLastName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtMiddleName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtFirstName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leTitle.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtSuffix.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GrpPOADetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpPOADetails.SuspendLayout()
        CType(Me.chkConfWaived.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ntxtNoofSignatures.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPANExemption.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtMasterPOAID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leSubStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leOccupation.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtPANNumber.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leStatus.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leStatement.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.leDP.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ctxtUniqueRef.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.XtraTabPage2.SuspendLayout()
        CType(Me.grpPOASignature, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPOASignature.SuspendLayout()
        CType(Me.picMasterpoasign.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpNumberofSignatures, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpNumberofSignatures.SuspendLayout()
        CType(Me.grConNumofSignatures, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVWNumofSignatures, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grpListofAuthSignatures, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpListofAuthSignatures.SuspendLayout()
        CType(Me.grConAuthSign, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grVwAuthSign, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'stccCheckController
        '
        Me.stccCheckController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccCheckController.Appearance.Options.UseFont = True
        Me.stccCheckController.Appearance.Options.UseForeColor = True
        Me.stccCheckController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.AppearanceDisabled.Options.UseFont = True
        Me.stccCheckController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.AppearanceDropDown.ForeColor = System.Drawing.Color.Blue
        Me.stccCheckController.AppearanceDropDown.Options.UseFont = True
        Me.stccCheckController.AppearanceDropDown.Options.UseForeColor = True
        Me.stccCheckController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.AppearanceDropDownHeader.ForeColor = System.Drawing.Color.Blue
        Me.stccCheckController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccCheckController.AppearanceDropDownHeader.Options.UseForeColor = True
        Me.stccCheckController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.AppearanceFocused.ForeColor = System.Drawing.Color.Blue
        Me.stccCheckController.AppearanceFocused.Options.UseFont = True
        Me.stccCheckController.AppearanceFocused.Options.UseForeColor = True
        Me.stccCheckController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccCheckController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccCheckController.AppearanceReadOnly.Options.UseFont = True
        Me.stccCheckController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'stccTextController
        '
        Me.stccTextController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccTextController.Appearance.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.Appearance.Options.UseFont = True
        Me.stccTextController.Appearance.Options.UseForeColor = True
        Me.stccTextController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccTextController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceDisabled.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccTextController.AppearanceDisabled.Options.UseFont = True
        Me.stccTextController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccTextController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceDropDown.Options.UseFont = True
        Me.stccTextController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccTextController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceFocused.ForeColor = System.Drawing.Color.Black
        Me.stccTextController.AppearanceFocused.Options.UseBackColor = True
        Me.stccTextController.AppearanceFocused.Options.UseFont = True
        Me.stccTextController.AppearanceFocused.Options.UseForeColor = True
        Me.stccTextController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccTextController.AppearanceReadOnly.ForeColor = System.Drawing.Color.Blue
        Me.stccTextController.AppearanceReadOnly.Options.UseFont = True
        Me.stccTextController.AppearanceReadOnly.Options.UseForeColor = True
        '
        'stccLabelController
        '
        Me.stccLabelController.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.Appearance.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.BackColor = System.Drawing.Color.White
        Me.stccLabelController.AppearanceDisabled.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccLabelController.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.stccLabelController.AppearanceDisabled.Options.UseBackColor = True
        Me.stccLabelController.AppearanceDisabled.Options.UseFont = True
        Me.stccLabelController.AppearanceDisabled.Options.UseForeColor = True
        Me.stccLabelController.AppearanceDropDown.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccLabelController.AppearanceDropDown.Options.UseFont = True
        Me.stccLabelController.AppearanceDropDownHeader.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccLabelController.AppearanceDropDownHeader.Options.UseFont = True
        Me.stccLabelController.AppearanceFocused.BackColor = System.Drawing.SystemColors.Info
        Me.stccLabelController.AppearanceFocused.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.stccLabelController.AppearanceFocused.Options.UseBackColor = True
        Me.stccLabelController.AppearanceFocused.Options.UseFont = True
        Me.stccLabelController.AppearanceReadOnly.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.stccLabelController.AppearanceReadOnly.Options.UseFont = True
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
        Me.DNFillDisplay.Location = New System.Drawing.Point(665, 0)
        Me.DNFillDisplay.Name = "DNFillDisplay"
        Me.DNFillDisplay.Size = New System.Drawing.Size(181, 25)
        Me.DNFillDisplay.StyleController = Me.stccTextController
        Me.DNFillDisplay.TabIndex = 226
        Me.DNFillDisplay.TextLocation = DevExpress.XtraEditors.NavigatorButtonsTextLocation.[End]
        Me.DNFillDisplay.TextStringFormat = "{0}/{1}"
        '
        'DxErrorProvider
        '
        Me.DxErrorProvider.ContainerControl = Me
        '
        'DxValidationProvider
        '
        Me.DxValidationProvider.ValidationMode = DevExpress.XtraEditors.DXErrorProvider.ValidationMode.Manual
        '
        'imgMasterPOAAssignment
        '
        Me.imgMasterPOAAssignment.ImageStream = CType(resources.GetObject("imgMasterPOAAssignment.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.imgMasterPOAAssignment.Images.SetKeyName(0, "ADD.png")
        Me.imgMasterPOAAssignment.Images.SetKeyName(1, "EDIT.png")
        Me.imgMasterPOAAssignment.Images.SetKeyName(2, "DELETE.png")
        Me.imgMasterPOAAssignment.Images.SetKeyName(3, "SAVE.png")
        Me.imgMasterPOAAssignment.Images.SetKeyName(4, "LD_EXCEL.png")
        Me.imgMasterPOAAssignment.Images.SetKeyName(5, "SEARCH.png")
        Me.imgMasterPOAAssignment.Images.SetKeyName(6, "LD_Browse.png")
        Me.imgMasterPOAAssignment.Images.SetKeyName(7, "NEW EXIT 24-1.png")
        Me.imgMasterPOAAssignment.Images.SetKeyName(8, "REFRESH.png")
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
        Me.Bar1.BarAppearance.Normal.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Bar1.BarAppearance.Normal.Options.UseFont = True
        Me.Bar1.BarName = "Tools"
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
        Me.Bar1.Text = "NORBENO-City Master"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.brMainMenu
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlTop.Size = New System.Drawing.Size(872, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 496)
        Me.barDockControlBottom.Manager = Me.brMainMenu
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlBottom.Size = New System.Drawing.Size(872, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.brMainMenu
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 467)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(872, 29)
        Me.barDockControlRight.Manager = Me.brMainMenu
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 467)
        '
        'ImageCollectionNew
        '
        Me.ImageCollectionNew.ImageStream = CType(resources.GetObject("ImageCollectionNew.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollectionNew.Images.SetKeyName(0, "add_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(1, "edit_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(2, "delete_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(3, "saveall_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(4, "sendxls_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(5, "findcustomers_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(6, "viewonweb_16x16.png")
        Me.ImageCollectionNew.Images.SetKeyName(7, "cancel_16x16.png")
        Me.ImageCollectionNew.InsertGalleryImage("refresh_16x16.png", "images/actions/refresh_16x16.png", DevExpress.Images.ImageResourceCache.Default.GetImage("images/actions/refresh_16x16.png"), 8)
        Me.ImageCollectionNew.Images.SetKeyName(8, "refresh_16x16.png")
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "BarButtonItem1"
        Me.BarButtonItem1.Id = 0
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'ctxtStatusBarText
        '
        Me.ctxtStatusBarText.AutoSize = DevExpress.XtraBars.BarStaticItemSize.Spring
        Me.ctxtStatusBarText.Caption = "aaaaaaaaaaaaaaaaaaaaaaaaaaaaa"
        Me.ctxtStatusBarText.Id = 1
        Me.ctxtStatusBarText.Name = "ctxtStatusBarText"
        Me.ctxtStatusBarText.Size = New System.Drawing.Size(32, 0)
        Me.ctxtStatusBarText.Width = 32
        '
        'ToolTipController
        '
        Me.ToolTipController.ToolTipLocation = DevExpress.Utils.ToolTipLocation.RightBottom
        Me.ToolTipController.ToolTipType = DevExpress.Utils.ToolTipType.SuperTip
        '
        'XtraTabControl1
        '
        Me.XtraTabControl1.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XtraTabControl1.Appearance.Options.UseFont = True
        Me.XtraTabControl1.AppearancePage.Header.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.XtraTabControl1.AppearancePage.Header.Options.UseFont = True
        Me.XtraTabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.XtraTabControl1.Location = New System.Drawing.Point(0, 29)
        Me.XtraTabControl1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.XtraTabControl1.Name = "XtraTabControl1"
        Me.XtraTabControl1.SelectedTabPage = Me.XtraTabPage1
        Me.XtraTabControl1.Size = New System.Drawing.Size(872, 467)
        Me.XtraTabControl1.TabIndex = 227
        Me.XtraTabControl1.TabPages.AddRange(New DevExpress.XtraTab.XtraTabPage() {Me.XtraTabPage1, Me.XtraTabPage2})
        '
        'XtraTabPage1
        '
        Me.XtraTabPage1.Controls.Add(Me.GroupControl2)
        Me.XtraTabPage1.Controls.Add(Me.grpPersonalDetails)
        Me.XtraTabPage1.Controls.Add(Me.GrpPOADetails)
        Me.XtraTabPage1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.XtraTabPage1.Name = "XtraTabPage1"
        Me.XtraTabPage1.Size = New System.Drawing.Size(866, 438)
        Me.XtraTabPage1.Text = "General Details"
        '
        'GroupControl2
        '
        Me.GroupControl2.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl2.Appearance.Options.UseFont = True
        Me.GroupControl2.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupControl2.AppearanceCaption.Options.UseFont = True
        Me.GroupControl2.Controls.Add(Me.cmbMappingFlag)
        Me.GroupControl2.Controls.Add(Me.cmbPOATypeFlag)
        Me.GroupControl2.Controls.Add(Me.LabelControl2)
        Me.GroupControl2.Controls.Add(Me.LabelControl1)
        Me.GroupControl2.Controls.Add(Me.GrConPOACMdetails)
        Me.GroupControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupControl2.Location = New System.Drawing.Point(444, 106)
        Me.GroupControl2.Name = "GroupControl2"
        Me.GroupControl2.Size = New System.Drawing.Size(422, 332)
        Me.GroupControl2.TabIndex = 10
        Me.GroupControl2.Text = "Mapping Details"
        '
        'cmbMappingFlag
        '
        Me.cmbMappingFlag.Location = New System.Drawing.Point(274, 25)
        Me.cmbMappingFlag.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbMappingFlag.MenuManager = Me.brMainMenu
        Me.cmbMappingFlag.Name = "cmbMappingFlag"
        Me.cmbMappingFlag.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbMappingFlag.Properties.Items.AddRange(New Object() {"1-Map CM Accounts", "2-Unmap CM Accounts", "3-MAP all CM accounts"})
        Me.cmbMappingFlag.Size = New System.Drawing.Size(135, 22)
        Me.cmbMappingFlag.StyleController = Me.stccTextController
        Me.cmbMappingFlag.TabIndex = 258
        '
        'cmbPOATypeFlag
        '
        Me.cmbPOATypeFlag.Location = New System.Drawing.Point(105, 25)
        Me.cmbPOATypeFlag.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cmbPOATypeFlag.MenuManager = Me.brMainMenu
        Me.cmbPOATypeFlag.Name = "cmbPOATypeFlag"
        Me.cmbPOATypeFlag.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cmbPOATypeFlag.Properties.Items.AddRange(New Object() {"CM POA", "Regular POA"})
        Me.cmbPOATypeFlag.Size = New System.Drawing.Size(115, 22)
        Me.cmbPOATypeFlag.StyleController = Me.stccTextController
        Me.cmbPOATypeFlag.TabIndex = 257
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(230, 28)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(25, 16)
        Me.LabelControl2.StyleController = Me.stccLabelController
        Me.LabelControl2.TabIndex = 256
        Me.LabelControl2.Text = "Flag"
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(12, 28)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(86, 16)
        Me.LabelControl1.StyleController = Me.stccLabelController
        Me.LabelControl1.TabIndex = 254
        Me.LabelControl1.Text = "POA Type Flag"
        '
        'GrConPOACMdetails
        '
        Me.GrConPOACMdetails.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GrConPOACMdetails.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GrConPOACMdetails.Location = New System.Drawing.Point(2, 52)
        Me.GrConPOACMdetails.MainView = Me.GrVwPOACMdetails
        Me.GrConPOACMdetails.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.GrConPOACMdetails.MenuManager = Me.brMainMenu
        Me.GrConPOACMdetails.Name = "GrConPOACMdetails"
        Me.GrConPOACMdetails.Size = New System.Drawing.Size(418, 278)
        Me.GrConPOACMdetails.TabIndex = 1
        Me.GrConPOACMdetails.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GrVwPOACMdetails})
        '
        'GrVwPOACMdetails
        '
        Me.GrVwPOACMdetails.GridControl = Me.GrConPOACMdetails
        Me.GrVwPOACMdetails.Name = "GrVwPOACMdetails"
        Me.GrVwPOACMdetails.OptionsView.ShowGroupPanel = False
        Me.GrVwPOACMdetails.OptionsView.ShowIndicator = False
        Me.GrVwPOACMdetails.OptionsView.ShowViewCaption = True
        Me.GrVwPOACMdetails.ViewCaption = "List of CM Accounts"
        '
        'grpPersonalDetails
        '
        Me.grpPersonalDetails.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpPersonalDetails.Appearance.Options.UseFont = True
        Me.grpPersonalDetails.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpPersonalDetails.AppearanceCaption.Options.UseFont = True
        Me.grpPersonalDetails.Controls.Add(Me.ctxtPinCode)
        Me.grpPersonalDetails.Controls.Add(Me.grpContactDetails)
        Me.grpPersonalDetails.Controls.Add(Me.ctxtCountry)
        Me.grpPersonalDetails.Controls.Add(Me.lblCountry)
        Me.grpPersonalDetails.Controls.Add(Me.lbl)
        Me.grpPersonalDetails.Controls.Add(Me.LabelControl12)
        Me.grpPersonalDetails.Controls.Add(Me.ctxtCity)
        Me.grpPersonalDetails.Controls.Add(Me.leStatename)
        Me.grpPersonalDetails.Controls.Add(Me.LabelControl11)
        Me.grpPersonalDetails.Controls.Add(Me.ctxtAddress3)
        Me.grpPersonalDetails.Controls.Add(Me.ctxtAddress2)
        Me.grpPersonalDetails.Controls.Add(Me.ctxtAddress1)
        Me.grpPersonalDetails.Controls.Add(Me.LabelControl8)
        Me.grpPersonalDetails.Controls.Add(Me.ctxtLastName)
        Me.grpPersonalDetails.Controls.Add(Me.LabelControl7)
        Me.grpPersonalDetails.Controls.Add(Me.ctxtMiddleName)
        Me.grpPersonalDetails.Controls.Add(Me.LabelControl4)
        Me.grpPersonalDetails.Controls.Add(Me.ctxtFirstName)
        Me.grpPersonalDetails.Controls.Add(Me.lblFirstName)
        Me.grpPersonalDetails.Controls.Add(Me.lblSuffix)
        Me.grpPersonalDetails.Controls.Add(Me.leTitle)
        Me.grpPersonalDetails.Controls.Add(Me.lblTitle)
        Me.grpPersonalDetails.Controls.Add(Me.ctxtSuffix)
        Me.grpPersonalDetails.Dock = System.Windows.Forms.DockStyle.Left
        Me.grpPersonalDetails.Location = New System.Drawing.Point(0, 106)
        Me.grpPersonalDetails.Name = "grpPersonalDetails"
        Me.grpPersonalDetails.Size = New System.Drawing.Size(444, 332)
        Me.grpPersonalDetails.TabIndex = 7
        Me.grpPersonalDetails.Text = "Personal Details"
        '
        'ctxtPinCode
        '
        Me.ctxtPinCode.EnterMoveNextControl = True
        Me.ctxtPinCode.Location = New System.Drawing.Point(96, 223)
        Me.ctxtPinCode.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ctxtPinCode.Name = "ctxtPinCode"
        Me.ctxtPinCode.Properties.Appearance.Options.UseTextOptions = True
        Me.ctxtPinCode.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtPinCode.Properties.AppearanceDisabled.Options.UseTextOptions = True
        Me.ctxtPinCode.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtPinCode.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.ctxtPinCode.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtPinCode.Properties.AppearanceReadOnly.Options.UseTextOptions = True
        Me.ctxtPinCode.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ctxtPinCode.Properties.Mask.EditMask = "######"
        Me.ctxtPinCode.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtPinCode.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ctxtPinCode.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ctxtPinCode.Properties.MaxLength = 6
        Me.ctxtPinCode.Properties.Tag = "=-!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.ctxtPinCode.Size = New System.Drawing.Size(120, 22)
        Me.ctxtPinCode.StyleController = Me.stccTextController
        Me.ctxtPinCode.TabIndex = 10
        '
        'grpContactDetails
        '
        Me.grpContactDetails.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpContactDetails.Appearance.Options.UseFont = True
        Me.grpContactDetails.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpContactDetails.AppearanceCaption.Options.UseFont = True
        Me.grpContactDetails.Controls.Add(Me.ctxtTeleNumber)
        Me.grpContactDetails.Controls.Add(Me.LabelControl13)
        Me.grpContactDetails.Controls.Add(Me.ctxtEmailID)
        Me.grpContactDetails.Controls.Add(Me.LabelControl19)
        Me.grpContactDetails.Controls.Add(Me.ctxtFaxNumber)
        Me.grpContactDetails.Controls.Add(Me.lblFaxNumber)
        Me.grpContactDetails.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.grpContactDetails.Location = New System.Drawing.Point(2, 251)
        Me.grpContactDetails.Name = "grpContactDetails"
        Me.grpContactDetails.Size = New System.Drawing.Size(440, 79)
        Me.grpContactDetails.TabIndex = 8
        Me.grpContactDetails.Text = "Contact Details"
        '
        'ctxtTeleNumber
        '
        Me.ctxtTeleNumber.EnterMoveNextControl = True
        Me.ctxtTeleNumber.Location = New System.Drawing.Point(278, 25)
        Me.ctxtTeleNumber.Name = "ctxtTeleNumber"
        Me.ctxtTeleNumber.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtTeleNumber.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtTeleNumber.Properties.MaxLength = 20
        Me.ctxtTeleNumber.Properties.Tag = "=-!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.ctxtTeleNumber.Size = New System.Drawing.Size(153, 22)
        Me.ctxtTeleNumber.StyleController = Me.stccTextController
        Me.ctxtTeleNumber.TabIndex = 1
        '
        'LabelControl13
        '
        Me.LabelControl13.Location = New System.Drawing.Point(221, 29)
        Me.LabelControl13.Name = "LabelControl13"
        Me.LabelControl13.Size = New System.Drawing.Size(47, 16)
        Me.LabelControl13.StyleController = Me.stccLabelController
        Me.LabelControl13.TabIndex = 255
        Me.LabelControl13.Text = "Tel. No."
        '
        'ctxtEmailID
        '
        Me.ctxtEmailID.EnterMoveNextControl = True
        Me.ctxtEmailID.Location = New System.Drawing.Point(96, 50)
        Me.ctxtEmailID.Name = "ctxtEmailID"
        Me.ctxtEmailID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Lower
        Me.ctxtEmailID.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtEmailID.Properties.MaxLength = 50
        Me.ctxtEmailID.Properties.Tag = "!#$%^&*()+~`<>?/':;,{}[]""""|-="
        Me.ctxtEmailID.Size = New System.Drawing.Size(334, 22)
        Me.ctxtEmailID.StyleController = Me.stccTextController
        Me.ctxtEmailID.TabIndex = 2
        '
        'LabelControl19
        '
        Me.LabelControl19.Location = New System.Drawing.Point(9, 54)
        Me.LabelControl19.Name = "LabelControl19"
        Me.LabelControl19.Size = New System.Drawing.Size(51, 16)
        Me.LabelControl19.StyleController = Me.stccLabelController
        Me.LabelControl19.TabIndex = 254
        Me.LabelControl19.Text = "Email-Id"
        '
        'ctxtFaxNumber
        '
        Me.ctxtFaxNumber.EnterMoveNextControl = True
        Me.ctxtFaxNumber.Location = New System.Drawing.Point(96, 25)
        Me.ctxtFaxNumber.Name = "ctxtFaxNumber"
        Me.ctxtFaxNumber.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtFaxNumber.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtFaxNumber.Properties.MaxLength = 20
        Me.ctxtFaxNumber.Properties.Tag = "=-!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.ctxtFaxNumber.Size = New System.Drawing.Size(121, 22)
        Me.ctxtFaxNumber.StyleController = Me.stccTextController
        Me.ctxtFaxNumber.TabIndex = 0
        '
        'lblFaxNumber
        '
        Me.lblFaxNumber.Location = New System.Drawing.Point(9, 29)
        Me.lblFaxNumber.Name = "lblFaxNumber"
        Me.lblFaxNumber.Size = New System.Drawing.Size(73, 16)
        Me.lblFaxNumber.StyleController = Me.stccLabelController
        Me.lblFaxNumber.TabIndex = 252
        Me.lblFaxNumber.Text = "Fax Number"
        '
        'ctxtCountry
        '
        Me.ctxtCountry.EnterMoveNextControl = True
        Me.ctxtCountry.Location = New System.Drawing.Point(280, 223)
        Me.ctxtCountry.Name = "ctxtCountry"
        Me.ctxtCountry.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCountry.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtCountry.Properties.MaxLength = 25
        Me.ctxtCountry.Properties.Tag = "!@#$%^*+~`<>?':;{}[],.1234567890"
        Me.ctxtCountry.Size = New System.Drawing.Size(153, 22)
        Me.ctxtCountry.StyleController = Me.stccTextController
        Me.ctxtCountry.TabIndex = 11
        '
        'lblCountry
        '
        Me.lblCountry.Location = New System.Drawing.Point(221, 226)
        Me.lblCountry.Name = "lblCountry"
        Me.lblCountry.Size = New System.Drawing.Size(48, 16)
        Me.lblCountry.StyleController = Me.stccLabelController
        Me.lblCountry.TabIndex = 263
        Me.lblCountry.Text = "Country"
        '
        'lbl
        '
        Me.lbl.Location = New System.Drawing.Point(10, 226)
        Me.lbl.Name = "lbl"
        Me.lbl.Size = New System.Drawing.Size(47, 16)
        Me.lbl.StyleController = Me.stccLabelController
        Me.lbl.TabIndex = 261
        Me.lbl.Text = "Pincode"
        '
        'LabelControl12
        '
        Me.LabelControl12.Location = New System.Drawing.Point(221, 201)
        Me.LabelControl12.Name = "LabelControl12"
        Me.LabelControl12.Size = New System.Drawing.Size(32, 16)
        Me.LabelControl12.StyleController = Me.stccLabelController
        Me.LabelControl12.TabIndex = 260
        Me.LabelControl12.Text = "State"
        '
        'ctxtCity
        '
        Me.ctxtCity.EnterMoveNextControl = True
        Me.ctxtCity.Location = New System.Drawing.Point(96, 198)
        Me.ctxtCity.Name = "ctxtCity"
        Me.ctxtCity.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtCity.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtCity.Properties.MaxLength = 20
        Me.ctxtCity.Properties.Tag = "!@#$%^*+~`<>?':;{}[],.1234567890"
        Me.ctxtCity.Size = New System.Drawing.Size(120, 22)
        Me.ctxtCity.StyleController = Me.stccTextController
        Me.ctxtCity.TabIndex = 8
        '
        'leStatename
        '
        Me.leStatename.EnterMoveNextControl = True
        Me.leStatename.Location = New System.Drawing.Point(280, 198)
        Me.leStatename.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leStatename.Name = "leStatename"
        Me.leStatename.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leStatename.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CSTATENAME", "Statename", 100, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.leStatename.Properties.DisplayMember = "CSTATENAME"
        Me.leStatename.Properties.NullText = " "
        Me.leStatename.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leStatename.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leStatename.Properties.ValueMember = "CSTATENAME"
        Me.leStatename.Size = New System.Drawing.Size(153, 22)
        Me.leStatename.StyleController = Me.stccTextController
        Me.leStatename.TabIndex = 9
        '
        'LabelControl11
        '
        Me.LabelControl11.Location = New System.Drawing.Point(10, 201)
        Me.LabelControl11.Name = "LabelControl11"
        Me.LabelControl11.Size = New System.Drawing.Size(24, 16)
        Me.LabelControl11.StyleController = Me.stccLabelController
        Me.LabelControl11.TabIndex = 259
        Me.LabelControl11.Text = "City"
        '
        'ctxtAddress3
        '
        Me.ctxtAddress3.EnterMoveNextControl = True
        Me.ctxtAddress3.Location = New System.Drawing.Point(96, 175)
        Me.ctxtAddress3.Name = "ctxtAddress3"
        Me.ctxtAddress3.Properties.Appearance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.ctxtAddress3.Properties.Appearance.Options.UseFont = True
        Me.ctxtAddress3.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAddress3.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtAddress3.Properties.MaxLength = 30
        Me.ctxtAddress3.Properties.Tag = "!@#$%^*+~`<>?':;{}[],"
        Me.ctxtAddress3.Size = New System.Drawing.Size(337, 20)
        Me.ctxtAddress3.StyleController = Me.stccTextController
        Me.ctxtAddress3.TabIndex = 7
        '
        'ctxtAddress2
        '
        Me.ctxtAddress2.EnterMoveNextControl = True
        Me.ctxtAddress2.Location = New System.Drawing.Point(96, 150)
        Me.ctxtAddress2.Name = "ctxtAddress2"
        Me.ctxtAddress2.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAddress2.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtAddress2.Properties.MaxLength = 30
        Me.ctxtAddress2.Properties.Tag = "!@#$%^*+~`<>?':;{}[],"
        Me.ctxtAddress2.Size = New System.Drawing.Size(337, 22)
        Me.ctxtAddress2.StyleController = Me.stccTextController
        Me.ctxtAddress2.TabIndex = 6
        '
        'ctxtAddress1
        '
        Me.ctxtAddress1.EnterMoveNextControl = True
        Me.ctxtAddress1.Location = New System.Drawing.Point(96, 125)
        Me.ctxtAddress1.Name = "ctxtAddress1"
        Me.ctxtAddress1.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtAddress1.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtAddress1.Properties.MaxLength = 30
        Me.ctxtAddress1.Properties.Tag = "!@#$%^*+~`<>?':;{}[],"
        Me.ctxtAddress1.Size = New System.Drawing.Size(337, 22)
        Me.ctxtAddress1.StyleController = Me.stccTextController
        Me.ctxtAddress1.TabIndex = 5
        '
        'LabelControl8
        '
        Me.LabelControl8.Location = New System.Drawing.Point(10, 128)
        Me.LabelControl8.Name = "LabelControl8"
        Me.LabelControl8.Size = New System.Drawing.Size(48, 16)
        Me.LabelControl8.StyleController = Me.stccLabelController
        Me.LabelControl8.TabIndex = 258
        Me.LabelControl8.Text = "Address"
        '
        'ctxtLastName
        '
        Me.ctxtLastName.EnterMoveNextControl = True
        Me.ctxtLastName.Location = New System.Drawing.Point(96, 100)
        Me.ctxtLastName.Name = "ctxtLastName"
        Me.ctxtLastName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtLastName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtLastName.Properties.MaxLength = 20
        Me.ctxtLastName.Size = New System.Drawing.Size(337, 22)
        Me.ctxtLastName.StyleController = Me.stccTextController
        Me.ctxtLastName.TabIndex = 4
        Me.ctxtLastName.Tag = "!@#$%^*+~`<>?':;{}[],1234567890"
        '
        'LabelControl7
        '
        Me.LabelControl7.Location = New System.Drawing.Point(10, 103)
        Me.LabelControl7.Name = "LabelControl7"
        Me.LabelControl7.Size = New System.Drawing.Size(65, 16)
        Me.LabelControl7.StyleController = Me.stccLabelController
        Me.LabelControl7.TabIndex = 256
        Me.LabelControl7.Text = "Last Name"
        '
        'ctxtMiddleName
        '
        Me.ctxtMiddleName.EnterMoveNextControl = True
        Me.ctxtMiddleName.Location = New System.Drawing.Point(96, 75)
        Me.ctxtMiddleName.Name = "ctxtMiddleName"
        Me.ctxtMiddleName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtMiddleName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtMiddleName.Properties.MaxLength = 20
        Me.ctxtMiddleName.Size = New System.Drawing.Size(337, 22)
        Me.ctxtMiddleName.StyleController = Me.stccTextController
        Me.ctxtMiddleName.TabIndex = 3
        Me.ctxtMiddleName.Tag = "!@#$%^*+~`<>?':;{}[],1234567890"
        '
        'LabelControl4
        '
        Me.LabelControl4.Location = New System.Drawing.Point(10, 78)
        Me.LabelControl4.Name = "LabelControl4"
        Me.LabelControl4.Size = New System.Drawing.Size(79, 16)
        Me.LabelControl4.StyleController = Me.stccLabelController
        Me.LabelControl4.TabIndex = 254
        Me.LabelControl4.Text = "Middle Name"
        '
        'ctxtFirstName
        '
        Me.ctxtFirstName.EnterMoveNextControl = True
        Me.ctxtFirstName.Location = New System.Drawing.Point(96, 50)
        Me.ctxtFirstName.Name = "ctxtFirstName"
        Me.ctxtFirstName.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtFirstName.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtFirstName.Properties.MaxLength = 50
        Me.ctxtFirstName.Properties.Tag = "!@#$%^*+~`<>?':;{}[],1234567890"
        Me.ctxtFirstName.Size = New System.Drawing.Size(337, 22)
        Me.ctxtFirstName.StyleController = Me.stccTextController
        Me.ctxtFirstName.TabIndex = 2
        Me.ctxtFirstName.Tag = ""
        '
        'lblFirstName
        '
        Me.lblFirstName.Location = New System.Drawing.Point(10, 53)
        Me.lblFirstName.Name = "lblFirstName"
        Me.lblFirstName.Size = New System.Drawing.Size(67, 16)
        Me.lblFirstName.StyleController = Me.stccLabelController
        Me.lblFirstName.TabIndex = 252
        Me.lblFirstName.Text = "First Name"
        '
        'lblSuffix
        '
        Me.lblSuffix.Location = New System.Drawing.Point(223, 27)
        Me.lblSuffix.Name = "lblSuffix"
        Me.lblSuffix.Size = New System.Drawing.Size(35, 16)
        Me.lblSuffix.StyleController = Me.stccLabelController
        Me.lblSuffix.TabIndex = 251
        Me.lblSuffix.Text = "Suffix"
        '
        'leTitle
        '
        Me.leTitle.EnterMoveNextControl = True
        Me.leTitle.Location = New System.Drawing.Point(96, 25)
        Me.leTitle.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leTitle.Name = "leTitle"
        Me.leTitle.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leTitle.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CTITLE", "Title", 100, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.leTitle.Properties.DisplayMember = "CTITLE"
        Me.leTitle.Properties.NullText = " "
        Me.leTitle.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leTitle.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leTitle.Size = New System.Drawing.Size(120, 22)
        Me.leTitle.StyleController = Me.stccTextController
        Me.leTitle.TabIndex = 0
        '
        'lblTitle
        '
        Me.lblTitle.Location = New System.Drawing.Point(10, 28)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(27, 16)
        Me.lblTitle.StyleController = Me.stccLabelController
        Me.lblTitle.TabIndex = 243
        Me.lblTitle.Text = "Title"
        '
        'ctxtSuffix
        '
        Me.ctxtSuffix.EnterMoveNextControl = True
        Me.ctxtSuffix.Location = New System.Drawing.Point(280, 25)
        Me.ctxtSuffix.Name = "ctxtSuffix"
        Me.ctxtSuffix.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtSuffix.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtSuffix.Properties.MaxLength = 10
        Me.ctxtSuffix.Size = New System.Drawing.Size(153, 22)
        Me.ctxtSuffix.StyleController = Me.stccTextController
        Me.ctxtSuffix.TabIndex = 1
        Me.ctxtSuffix.Tag = "!@#$%^*+~`<>?':;{}[],1234567890"
        '
        'GrpPOADetails
        '
        Me.GrpPOADetails.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpPOADetails.Appearance.Options.UseFont = True
        Me.GrpPOADetails.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GrpPOADetails.AppearanceCaption.Options.UseFont = True
        Me.GrpPOADetails.Controls.Add(Me.chkConfWaived)
        Me.GrpPOADetails.Controls.Add(Me.ntxtNoofSignatures)
        Me.GrpPOADetails.Controls.Add(Me.ctxtPANExemption)
        Me.GrpPOADetails.Controls.Add(Me.lblPANExemptioncode)
        Me.GrpPOADetails.Controls.Add(Me.lblNumberofSign)
        Me.GrpPOADetails.Controls.Add(Me.ctxtMasterPOAID)
        Me.GrpPOADetails.Controls.Add(Me.leSubStatus)
        Me.GrpPOADetails.Controls.Add(Me.lblSubStatus)
        Me.GrpPOADetails.Controls.Add(Me.leOccupation)
        Me.GrpPOADetails.Controls.Add(Me.lblOccupation)
        Me.GrpPOADetails.Controls.Add(Me.lblMasterPOAId)
        Me.GrpPOADetails.Controls.Add(Me.ctxtPANNumber)
        Me.GrpPOADetails.Controls.Add(Me.lblPanNumber)
        Me.GrpPOADetails.Controls.Add(Me.lblUniqueIntRef)
        Me.GrpPOADetails.Controls.Add(Me.leStatus)
        Me.GrpPOADetails.Controls.Add(Me.lblStatus)
        Me.GrpPOADetails.Controls.Add(Me.leStatement)
        Me.GrpPOADetails.Controls.Add(Me.lblStatement)
        Me.GrpPOADetails.Controls.Add(Me.leDP)
        Me.GrpPOADetails.Controls.Add(Me.lblDP)
        Me.GrpPOADetails.Controls.Add(Me.ctxtUniqueRef)
        Me.GrpPOADetails.Dock = System.Windows.Forms.DockStyle.Top
        Me.GrpPOADetails.Location = New System.Drawing.Point(0, 0)
        Me.GrpPOADetails.Name = "GrpPOADetails"
        Me.GrpPOADetails.Size = New System.Drawing.Size(866, 106)
        Me.GrpPOADetails.TabIndex = 6
        Me.GrpPOADetails.Text = "POA Details"
        '
        'chkConfWaived
        '
        Me.chkConfWaived.Location = New System.Drawing.Point(657, 26)
        Me.chkConfWaived.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkConfWaived.Name = "chkConfWaived"
        Me.chkConfWaived.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.chkConfWaived.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!)
        Me.chkConfWaived.Properties.Appearance.Options.UseBackColor = True
        Me.chkConfWaived.Properties.Appearance.Options.UseFont = True
        Me.chkConfWaived.Properties.Caption = "Conf. Waived "
        Me.chkConfWaived.Properties.GlyphAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.chkConfWaived.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkConfWaived.Size = New System.Drawing.Size(173, 20)
        Me.chkConfWaived.StyleController = Me.stccCheckController
        Me.chkConfWaived.TabIndex = 3
        '
        'ntxtNoofSignatures
        '
        Me.ntxtNoofSignatures.EnterMoveNextControl = True
        Me.ntxtNoofSignatures.Location = New System.Drawing.Point(799, 50)
        Me.ntxtNoofSignatures.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.ntxtNoofSignatures.Name = "ntxtNoofSignatures"
        Me.ntxtNoofSignatures.Properties.Appearance.Options.UseTextOptions = True
        Me.ntxtNoofSignatures.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtNoofSignatures.Properties.AppearanceDisabled.Options.UseTextOptions = True
        Me.ntxtNoofSignatures.Properties.AppearanceDisabled.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtNoofSignatures.Properties.AppearanceFocused.Options.UseTextOptions = True
        Me.ntxtNoofSignatures.Properties.AppearanceFocused.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtNoofSignatures.Properties.AppearanceReadOnly.Options.UseTextOptions = True
        Me.ntxtNoofSignatures.Properties.AppearanceReadOnly.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.ntxtNoofSignatures.Properties.Mask.EditMask = "##"
        Me.ntxtNoofSignatures.Properties.Mask.IgnoreMaskBlank = False
        Me.ntxtNoofSignatures.Properties.Mask.MaskType = DevExpress.XtraEditors.Mask.MaskType.Numeric
        Me.ntxtNoofSignatures.Properties.Mask.UseMaskAsDisplayFormat = True
        Me.ntxtNoofSignatures.Properties.MaxLength = 2
        Me.ntxtNoofSignatures.Properties.Tag = "=-!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.ntxtNoofSignatures.Size = New System.Drawing.Size(54, 22)
        Me.ntxtNoofSignatures.StyleController = Me.stccTextController
        Me.ntxtNoofSignatures.TabIndex = 7
        '
        'ctxtPANExemption
        '
        Me.ctxtPANExemption.EnterMoveNextControl = True
        Me.ctxtPANExemption.Location = New System.Drawing.Point(799, 75)
        Me.ctxtPANExemption.Name = "ctxtPANExemption"
        Me.ctxtPANExemption.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtPANExemption.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtPANExemption.Properties.MaxLength = 4
        Me.ctxtPANExemption.Size = New System.Drawing.Size(54, 22)
        Me.ctxtPANExemption.StyleController = Me.stccTextController
        Me.ctxtPANExemption.TabIndex = 10
        '
        'lblPANExemptioncode
        '
        Me.lblPANExemptioncode.Location = New System.Drawing.Point(659, 77)
        Me.lblPANExemptioncode.Name = "lblPANExemptioncode"
        Me.lblPANExemptioncode.Size = New System.Drawing.Size(128, 16)
        Me.lblPANExemptioncode.StyleController = Me.stccLabelController
        Me.lblPANExemptioncode.TabIndex = 253
        Me.lblPANExemptioncode.Text = "PAN Exemption Code"
        '
        'lblNumberofSign
        '
        Me.lblNumberofSign.Location = New System.Drawing.Point(659, 53)
        Me.lblNumberofSign.Name = "lblNumberofSign"
        Me.lblNumberofSign.Size = New System.Drawing.Size(132, 16)
        Me.lblNumberofSign.StyleController = Me.stccLabelController
        Me.lblNumberofSign.TabIndex = 253
        Me.lblNumberofSign.Text = "Number of Signatures"
        '
        'ctxtMasterPOAID
        '
        Me.ctxtMasterPOAID.EnterMoveNextControl = True
        Me.ctxtMasterPOAID.Location = New System.Drawing.Point(525, 25)
        Me.ctxtMasterPOAID.Name = "ctxtMasterPOAID"
        Me.ctxtMasterPOAID.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtMasterPOAID.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtMasterPOAID.Properties.MaxLength = 16
        Me.ctxtMasterPOAID.Properties.Tag = "=-!@#$%^&*()+\~`<>?/':;,{}[]ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Me.ctxtMasterPOAID.Size = New System.Drawing.Size(124, 22)
        Me.ctxtMasterPOAID.StyleController = Me.stccTextController
        Me.ctxtMasterPOAID.TabIndex = 2
        '
        'leSubStatus
        '
        Me.leSubStatus.EnterMoveNextControl = True
        Me.leSubStatus.Location = New System.Drawing.Point(323, 75)
        Me.leSubStatus.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leSubStatus.Name = "leSubStatus"
        Me.leSubStatus.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leSubStatus.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CCUSTOMERSUBSTATUS", "Customer Sub-Status", 100, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NCUSTOMERSUBSTATUSCODE", "Custsubstatus")})
        Me.leSubStatus.Properties.DisplayMember = "CCUSTOMERSUBSTATUS"
        Me.leSubStatus.Properties.NullText = " "
        Me.leSubStatus.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leSubStatus.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leSubStatus.Properties.ValueMember = "NCUSTOMERSUBSTATUSCODE"
        Me.leSubStatus.Size = New System.Drawing.Size(326, 22)
        Me.leSubStatus.StyleController = Me.stccTextController
        Me.leSubStatus.TabIndex = 9
        '
        'lblSubStatus
        '
        Me.lblSubStatus.Location = New System.Drawing.Point(220, 77)
        Me.lblSubStatus.Name = "lblSubStatus"
        Me.lblSubStatus.Size = New System.Drawing.Size(67, 16)
        Me.lblSubStatus.StyleController = Me.stccLabelController
        Me.lblSubStatus.TabIndex = 253
        Me.lblSubStatus.Text = "Sub Status"
        '
        'leOccupation
        '
        Me.leOccupation.EnterMoveNextControl = True
        Me.leOccupation.Location = New System.Drawing.Point(525, 50)
        Me.leOccupation.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leOccupation.Name = "leOccupation"
        Me.leOccupation.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leOccupation.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CCUSTOMEROCCUPATIONTYPE", "Occu"), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NCUSTOMEROCCUPATION", "Occu.")})
        Me.leOccupation.Properties.DisplayMember = "CCUSTOMEROCCUPATIONTYPE"
        Me.leOccupation.Properties.NullText = " "
        Me.leOccupation.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leOccupation.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leOccupation.Properties.ValueMember = "NCUSTOMEROCCUPATION"
        Me.leOccupation.Size = New System.Drawing.Size(124, 22)
        Me.leOccupation.StyleController = Me.stccTextController
        Me.leOccupation.TabIndex = 6
        '
        'lblOccupation
        '
        Me.lblOccupation.Location = New System.Drawing.Point(430, 53)
        Me.lblOccupation.Name = "lblOccupation"
        Me.lblOccupation.Size = New System.Drawing.Size(68, 16)
        Me.lblOccupation.StyleController = Me.stccLabelController
        Me.lblOccupation.TabIndex = 253
        Me.lblOccupation.Text = "Occupation"
        '
        'lblMasterPOAId
        '
        Me.lblMasterPOAId.Location = New System.Drawing.Point(430, 27)
        Me.lblMasterPOAId.Name = "lblMasterPOAId"
        Me.lblMasterPOAId.Size = New System.Drawing.Size(88, 16)
        Me.lblMasterPOAId.StyleController = Me.stccLabelController
        Me.lblMasterPOAId.TabIndex = 252
        Me.lblMasterPOAId.Text = "Master POA Id"
        '
        'ctxtPANNumber
        '
        Me.ctxtPANNumber.EnterMoveNextControl = True
        Me.ctxtPANNumber.Location = New System.Drawing.Point(323, 50)
        Me.ctxtPANNumber.Name = "ctxtPANNumber"
        Me.ctxtPANNumber.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtPANNumber.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtPANNumber.Properties.MaxLength = 10
        Me.ctxtPANNumber.Properties.Tag = "!@#$%^*+~`<>?':;{}[],."
        Me.ctxtPANNumber.Size = New System.Drawing.Size(103, 22)
        Me.ctxtPANNumber.StyleController = Me.stccTextController
        Me.ctxtPANNumber.TabIndex = 5
        '
        'lblPanNumber
        '
        Me.lblPanNumber.Location = New System.Drawing.Point(220, 53)
        Me.lblPanNumber.Name = "lblPanNumber"
        Me.lblPanNumber.Size = New System.Drawing.Size(78, 16)
        Me.lblPanNumber.StyleController = Me.stccLabelController
        Me.lblPanNumber.TabIndex = 252
        Me.lblPanNumber.Text = "PAN Number"
        '
        'lblUniqueIntRef
        '
        Me.lblUniqueIntRef.Location = New System.Drawing.Point(220, 27)
        Me.lblUniqueIntRef.Name = "lblUniqueIntRef"
        Me.lblUniqueIntRef.Size = New System.Drawing.Size(97, 16)
        Me.lblUniqueIntRef.StyleController = Me.stccLabelController
        Me.lblUniqueIntRef.TabIndex = 251
        Me.lblUniqueIntRef.Text = "Unique Int. Ref."
        '
        'leStatus
        '
        Me.leStatus.EnterMoveNextControl = True
        Me.leStatus.Location = New System.Drawing.Point(96, 75)
        Me.leStatus.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leStatus.Name = "leStatus"
        Me.leStatus.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leStatus.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("CCUSTOMERSTATUS", "Customer Status", 250, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NCUSTOMERSTATUSCODE", "CustStatus")})
        Me.leStatus.Properties.DisplayMember = "CCUSTOMERSTATUS"
        Me.leStatus.Properties.NullText = " "
        Me.leStatus.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leStatus.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leStatus.Properties.ValueMember = "NCUSTOMERSTATUSCODE"
        Me.leStatus.Size = New System.Drawing.Size(116, 22)
        Me.leStatus.StyleController = Me.stccTextController
        Me.leStatus.TabIndex = 8
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(10, 77)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(40, 16)
        Me.lblStatus.StyleController = Me.stccLabelController
        Me.lblStatus.TabIndex = 252
        Me.lblStatus.Text = "Status"
        '
        'leStatement
        '
        Me.leStatement.EnterMoveNextControl = True
        Me.leStatement.Location = New System.Drawing.Point(96, 50)
        Me.leStatement.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leStatement.Name = "leStatement"
        Me.leStatement.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leStatement.Properties.DisplayMember = "CSTATEMENTDESCRIPTION"
        Me.leStatement.Properties.NullText = " "
        Me.leStatement.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leStatement.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leStatement.Properties.ValueMember = "NSTATEMENTFREQUENCY"
        Me.leStatement.Size = New System.Drawing.Size(116, 22)
        Me.leStatement.StyleController = Me.stccTextController
        Me.leStatement.TabIndex = 4
        '
        'lblStatement
        '
        Me.lblStatement.Location = New System.Drawing.Point(10, 53)
        Me.lblStatement.Name = "lblStatement"
        Me.lblStatement.Size = New System.Drawing.Size(63, 16)
        Me.lblStatement.StyleController = Me.stccLabelController
        Me.lblStatement.TabIndex = 246
        Me.lblStatement.Text = "Statement"
        '
        'leDP
        '
        Me.leDP.EnterMoveNextControl = True
        Me.leDP.Location = New System.Drawing.Point(96, 25)
        Me.leDP.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.leDP.Name = "leDP"
        Me.leDP.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.leDP.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("NDPID", "DP Id", 100, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.leDP.Properties.DisplayMember = "NDPID"
        Me.leDP.Properties.NullText = " "
        Me.leDP.Properties.PopupFormMinSize = New System.Drawing.Size(300, 50)
        Me.leDP.Properties.SearchMode = DevExpress.XtraEditors.Controls.SearchMode.AutoComplete
        Me.leDP.Size = New System.Drawing.Size(116, 22)
        Me.leDP.StyleController = Me.stccTextController
        Me.leDP.TabIndex = 0
        '
        'lblDP
        '
        Me.lblDP.Location = New System.Drawing.Point(10, 27)
        Me.lblDP.Name = "lblDP"
        Me.lblDP.Size = New System.Drawing.Size(18, 16)
        Me.lblDP.StyleController = Me.stccLabelController
        Me.lblDP.TabIndex = 243
        Me.lblDP.Text = "DP"
        '
        'ctxtUniqueRef
        '
        Me.ctxtUniqueRef.EnterMoveNextControl = True
        Me.ctxtUniqueRef.Location = New System.Drawing.Point(323, 25)
        Me.ctxtUniqueRef.Name = "ctxtUniqueRef"
        Me.ctxtUniqueRef.Properties.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.ctxtUniqueRef.Properties.Mask.IgnoreMaskBlank = False
        Me.ctxtUniqueRef.Properties.MaxLength = 10
        Me.ctxtUniqueRef.Properties.Tag = "=-!@#$%^&*()+\~`<>?/':;{}[],.|"
        Me.ctxtUniqueRef.Size = New System.Drawing.Size(103, 22)
        Me.ctxtUniqueRef.StyleController = Me.stccTextController
        Me.ctxtUniqueRef.TabIndex = 1
        '
        'XtraTabPage2
        '
        Me.XtraTabPage2.Controls.Add(Me.grpPOASignature)
        Me.XtraTabPage2.Controls.Add(Me.grpNumberofSignatures)
        Me.XtraTabPage2.Controls.Add(Me.grpListofAuthSignatures)
        Me.XtraTabPage2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.XtraTabPage2.Name = "XtraTabPage2"
        Me.XtraTabPage2.Size = New System.Drawing.Size(866, 438)
        Me.XtraTabPage2.Text = "Signatures"
        '
        'grpPOASignature
        '
        Me.grpPOASignature.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpPOASignature.Appearance.Options.UseFont = True
        Me.grpPOASignature.Appearance.Options.UseTextOptions = True
        Me.grpPOASignature.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.grpPOASignature.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpPOASignature.AppearanceCaption.Options.UseFont = True
        Me.grpPOASignature.Controls.Add(Me.picMasterpoasign)
        Me.grpPOASignature.Location = New System.Drawing.Point(464, 3)
        Me.grpPOASignature.Name = "grpPOASignature"
        Me.grpPOASignature.Size = New System.Drawing.Size(399, 428)
        Me.grpPOASignature.TabIndex = 14
        Me.grpPOASignature.Text = "POA Signature"
        '
        'picMasterpoasign
        '
        Me.picMasterpoasign.Cursor = System.Windows.Forms.Cursors.Default
        Me.picMasterpoasign.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picMasterpoasign.Location = New System.Drawing.Point(2, 21)
        Me.picMasterpoasign.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.picMasterpoasign.MenuManager = Me.brMainMenu
        Me.picMasterpoasign.Name = "picMasterpoasign"
        Me.picMasterpoasign.Properties.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.picMasterpoasign.Properties.Appearance.Options.UseFont = True
        Me.picMasterpoasign.Size = New System.Drawing.Size(395, 405)
        Me.picMasterpoasign.TabIndex = 0
        '
        'grpNumberofSignatures
        '
        Me.grpNumberofSignatures.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpNumberofSignatures.Appearance.Options.UseFont = True
        Me.grpNumberofSignatures.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpNumberofSignatures.AppearanceCaption.Options.UseFont = True
        Me.grpNumberofSignatures.Controls.Add(Me.grConNumofSignatures)
        Me.grpNumberofSignatures.Location = New System.Drawing.Point(2, 201)
        Me.grpNumberofSignatures.Name = "grpNumberofSignatures"
        Me.grpNumberofSignatures.Size = New System.Drawing.Size(456, 230)
        Me.grpNumberofSignatures.TabIndex = 13
        Me.grpNumberofSignatures.Text = "Number of Signatures"
        '
        'grConNumofSignatures
        '
        Me.grConNumofSignatures.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConNumofSignatures.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConNumofSignatures.Location = New System.Drawing.Point(2, 20)
        Me.grConNumofSignatures.MainView = Me.grVWNumofSignatures
        Me.grConNumofSignatures.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConNumofSignatures.MenuManager = Me.brMainMenu
        Me.grConNumofSignatures.Name = "grConNumofSignatures"
        Me.grConNumofSignatures.Size = New System.Drawing.Size(452, 208)
        Me.grConNumofSignatures.TabIndex = 257
        Me.grConNumofSignatures.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVWNumofSignatures, Me.GridView3})
        '
        'grVWNumofSignatures
        '
        Me.grVWNumofSignatures.ColumnPanelRowHeight = 30
        Me.grVWNumofSignatures.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.CPOAINTERNALREFID, Me.CMASTERPOAID, Me.NSIGNATURENUMBER, Me.CSTATUSFLAG, Me.NSCAN})
        Me.grVWNumofSignatures.GridControl = Me.grConNumofSignatures
        Me.grVWNumofSignatures.Name = "grVWNumofSignatures"
        Me.grVWNumofSignatures.OptionsDetail.AutoZoomDetail = True
        Me.grVWNumofSignatures.OptionsMenu.EnableColumnMenu = False
        Me.grVWNumofSignatures.OptionsPrint.AutoWidth = False
        Me.grVWNumofSignatures.OptionsView.ColumnAutoWidth = False
        Me.grVWNumofSignatures.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grVWNumofSignatures.OptionsView.ShowGroupPanel = False
        '
        'CPOAINTERNALREFID
        '
        Me.CPOAINTERNALREFID.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CPOAINTERNALREFID.AppearanceCell.Options.UseFont = True
        Me.CPOAINTERNALREFID.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CPOAINTERNALREFID.AppearanceHeader.Options.UseFont = True
        Me.CPOAINTERNALREFID.AppearanceHeader.Options.UseTextOptions = True
        Me.CPOAINTERNALREFID.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CPOAINTERNALREFID.Caption = "Int.Ref"
        Me.CPOAINTERNALREFID.FieldName = "CPOAINTERNALREFID"
        Me.CPOAINTERNALREFID.Name = "CPOAINTERNALREFID"
        Me.CPOAINTERNALREFID.OptionsFilter.AllowFilter = False
        Me.CPOAINTERNALREFID.Visible = True
        Me.CPOAINTERNALREFID.VisibleIndex = 0
        Me.CPOAINTERNALREFID.Width = 73
        '
        'CMASTERPOAID
        '
        Me.CMASTERPOAID.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CMASTERPOAID.AppearanceCell.Options.UseFont = True
        Me.CMASTERPOAID.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CMASTERPOAID.AppearanceHeader.Options.UseFont = True
        Me.CMASTERPOAID.AppearanceHeader.Options.UseTextOptions = True
        Me.CMASTERPOAID.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CMASTERPOAID.Caption = "Master POA ID"
        Me.CMASTERPOAID.FieldName = "CMASTERPOAID"
        Me.CMASTERPOAID.Name = "CMASTERPOAID"
        Me.CMASTERPOAID.OptionsFilter.AllowFilter = False
        Me.CMASTERPOAID.Visible = True
        Me.CMASTERPOAID.VisibleIndex = 1
        Me.CMASTERPOAID.Width = 106
        '
        'NSIGNATURENUMBER
        '
        Me.NSIGNATURENUMBER.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NSIGNATURENUMBER.AppearanceCell.Options.UseFont = True
        Me.NSIGNATURENUMBER.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.NSIGNATURENUMBER.AppearanceHeader.Options.UseFont = True
        Me.NSIGNATURENUMBER.AppearanceHeader.Options.UseTextOptions = True
        Me.NSIGNATURENUMBER.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.NSIGNATURENUMBER.Caption = "Sign Number"
        Me.NSIGNATURENUMBER.FieldName = "NSIGNATURENUMBER"
        Me.NSIGNATURENUMBER.Name = "NSIGNATURENUMBER"
        Me.NSIGNATURENUMBER.Visible = True
        Me.NSIGNATURENUMBER.VisibleIndex = 2
        Me.NSIGNATURENUMBER.Width = 97
        '
        'CSTATUSFLAG
        '
        Me.CSTATUSFLAG.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CSTATUSFLAG.AppearanceCell.Options.UseFont = True
        Me.CSTATUSFLAG.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.CSTATUSFLAG.AppearanceHeader.Options.UseFont = True
        Me.CSTATUSFLAG.AppearanceHeader.Options.UseTextOptions = True
        Me.CSTATUSFLAG.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CSTATUSFLAG.Caption = "Status"
        Me.CSTATUSFLAG.FieldName = "CSTATUSFLAG"
        Me.CSTATUSFLAG.Name = "CSTATUSFLAG"
        Me.CSTATUSFLAG.Visible = True
        Me.CSTATUSFLAG.VisibleIndex = 3
        Me.CSTATUSFLAG.Width = 74
        '
        'NSCAN
        '
        Me.NSCAN.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NSCAN.AppearanceCell.Options.UseFont = True
        Me.NSCAN.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!)
        Me.NSCAN.AppearanceHeader.Options.UseFont = True
        Me.NSCAN.AppearanceHeader.Options.UseTextOptions = True
        Me.NSCAN.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.NSCAN.Caption = "Scan"
        Me.NSCAN.FieldName = "NSCAN"
        Me.NSCAN.Name = "NSCAN"
        Me.NSCAN.Visible = True
        Me.NSCAN.VisibleIndex = 4
        '
        'GridView3
        '
        Me.GridView3.GridControl = Me.grConNumofSignatures
        Me.GridView3.Name = "GridView3"
        Me.GridView3.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Never
        '
        'grpListofAuthSignatures
        '
        Me.grpListofAuthSignatures.Appearance.Font = New System.Drawing.Font("Bookman Old Style", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpListofAuthSignatures.Appearance.Options.UseFont = True
        Me.grpListofAuthSignatures.AppearanceCaption.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpListofAuthSignatures.AppearanceCaption.Options.UseFont = True
        Me.grpListofAuthSignatures.Controls.Add(Me.grConAuthSign)
        Me.grpListofAuthSignatures.Location = New System.Drawing.Point(2, 3)
        Me.grpListofAuthSignatures.Name = "grpListofAuthSignatures"
        Me.grpListofAuthSignatures.Size = New System.Drawing.Size(454, 192)
        Me.grpListofAuthSignatures.TabIndex = 12
        Me.grpListofAuthSignatures.Text = "List of Authorized Signatures"
        '
        'grConAuthSign
        '
        Me.grConAuthSign.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grConAuthSign.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConAuthSign.Location = New System.Drawing.Point(2, 20)
        Me.grConAuthSign.MainView = Me.grVwAuthSign
        Me.grConAuthSign.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grConAuthSign.MenuManager = Me.brMainMenu
        Me.grConAuthSign.Name = "grConAuthSign"
        Me.grConAuthSign.Size = New System.Drawing.Size(450, 170)
        Me.grConAuthSign.TabIndex = 257
        Me.grConAuthSign.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grVwAuthSign, Me.GridView2})
        '
        'grVwAuthSign
        '
        Me.grVwAuthSign.ColumnPanelRowHeight = 30
        Me.grVwAuthSign.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.NASNUMBER, Me.CASNAME})
        Me.grVwAuthSign.GridControl = Me.grConAuthSign
        Me.grVwAuthSign.Name = "grVwAuthSign"
        Me.grVwAuthSign.OptionsDetail.AutoZoomDetail = True
        Me.grVwAuthSign.OptionsMenu.EnableColumnMenu = False
        Me.grVwAuthSign.OptionsPrint.AutoWidth = False
        Me.grVwAuthSign.OptionsView.ColumnAutoWidth = False
        Me.grVwAuthSign.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grVwAuthSign.OptionsView.ShowGroupPanel = False
        '
        'NASNUMBER
        '
        Me.NASNUMBER.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NASNUMBER.AppearanceCell.Options.UseFont = True
        Me.NASNUMBER.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NASNUMBER.AppearanceHeader.Options.UseFont = True
        Me.NASNUMBER.AppearanceHeader.Options.UseTextOptions = True
        Me.NASNUMBER.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.NASNUMBER.Caption = "No."
        Me.NASNUMBER.FieldName = "NASNUMBER"
        Me.NASNUMBER.Name = "NASNUMBER"
        Me.NASNUMBER.OptionsFilter.AllowFilter = False
        Me.NASNUMBER.Visible = True
        Me.NASNUMBER.VisibleIndex = 0
        Me.NASNUMBER.Width = 55
        '
        'CASNAME
        '
        Me.CASNAME.AppearanceCell.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CASNAME.AppearanceCell.Options.UseFont = True
        Me.CASNAME.AppearanceHeader.Font = New System.Drawing.Font("Bookman Old Style", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CASNAME.AppearanceHeader.Options.UseFont = True
        Me.CASNAME.AppearanceHeader.Options.UseTextOptions = True
        Me.CASNAME.AppearanceHeader.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.CASNAME.Caption = "Authorised Signatory"
        Me.CASNAME.FieldName = "CASNAME"
        Me.CASNAME.Name = "CASNAME"
        Me.CASNAME.OptionsFilter.AllowFilter = False
        Me.CASNAME.Visible = True
        Me.CASNAME.VisibleIndex = 1
        Me.CASNAME.Width = 412
        '
        'GridView2
        '
        Me.GridView2.GridControl = Me.grConAuthSign
        Me.GridView2.Name = "GridView2"
        Me.GridView2.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Never
        '
        'frmMasterPOA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(872, 496)
        Me.Controls.Add(Me.XtraTabControl1)
        Me.Controls.Add(Me.DNFillDisplay)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.MaximizeBox = False
        Me.Name = "frmMasterPOA"
        Me.Text = "CDSL POA Master"
        CType(Me.stccCheckController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccTextController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stccLabelController, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxErrorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DxValidationProvider, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgMasterPOAAssignment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.brMainMenu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollectionNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XtraTabControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabControl1.ResumeLayout(False)
        Me.XtraTabPage1.ResumeLayout(False)
        CType(Me.GroupControl2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupControl2.ResumeLayout(False)
        Me.GroupControl2.PerformLayout()
        CType(Me.cmbMappingFlag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmbPOATypeFlag.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrConPOACMdetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrVwPOACMdetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpPersonalDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPersonalDetails.ResumeLayout(False)
        Me.grpPersonalDetails.PerformLayout()
        CType(Me.ctxtPinCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpContactDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpContactDetails.ResumeLayout(False)
        Me.grpContactDetails.PerformLayout()
        CType(Me.ctxtTeleNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtEmailID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtFaxNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCountry.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtCity.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leStatename.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAddress3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAddress2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtAddress1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtLastName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtMiddleName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtFirstName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leTitle.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtSuffix.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GrpPOADetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpPOADetails.ResumeLayout(False)
        Me.GrpPOADetails.PerformLayout()
        CType(Me.chkConfWaived.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ntxtNoofSignatures.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPANExemption.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtMasterPOAID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leSubStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leOccupation.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtPANNumber.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leStatus.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leStatement.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.leDP.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ctxtUniqueRef.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.XtraTabPage2.ResumeLayout(False)
        CType(Me.grpPOASignature, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPOASignature.ResumeLayout(False)
        CType(Me.picMasterpoasign.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpNumberofSignatures, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpNumberofSignatures.ResumeLayout(False)
        CType(Me.grConNumofSignatures, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVWNumofSignatures, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grpListofAuthSignatures, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpListofAuthSignatures.ResumeLayout(False)
        CType(Me.grConAuthSign, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grVwAuthSign, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
